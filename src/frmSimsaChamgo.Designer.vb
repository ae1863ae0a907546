<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSimsaChamgo
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSimsaChamgo))
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.pnlTop = New DevComponents.DotNetBar.PanelEx()
        Me.pnlTopRight = New DevComponents.DotNetBar.PanelEx()
        Me.pnlChamgo = New DevComponents.DotNetBar.PanelEx()
        Me.txtChamgo = New AxXtremeSuiteControls.AxFlatEdit()
        Me.cmbChamgo = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmdChamgoAdd = New DevComponents.DotNetBar.ButtonX()
        Me.cmdAdd = New DevComponents.DotNetBar.ButtonX()
        Me.cmdExit = New DevComponents.DotNetBar.ButtonX()
        Me.pnlCode = New DevComponents.DotNetBar.PanelEx()
        Me.txtYsmyung = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtJyDup = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtYscode = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.pnlTopLeft = New DevComponents.DotNetBar.PanelEx()
        Me.sprCode = New FarPoint.Win.Spread.FpSpread()
        Me.sprCode_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlTitle = New DevComponents.DotNetBar.PanelEx()
        Me.lblTitle1 = New DevComponents.DotNetBar.LabelX()
        Me.cmdRefresh = New DevComponents.DotNetBar.ButtonX()
        Me.pnlFilll = New DevComponents.DotNetBar.PanelEx()
        Me.txtInfo = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.lbl_Format = New DevComponents.DotNetBar.LabelX()
        Me.btnSeek = New DevComponents.DotNetBar.ButtonX()
        Me.dtpEymd = New System.Windows.Forms.DateTimePicker()
        Me.dtpSymd = New System.Windows.Forms.DateTimePicker()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.sprChamgo = New FarPoint.Win.Spread.FpSpread()
        Me.sprChamgo_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.pnlHistory = New DevComponents.DotNetBar.PanelEx()
        Me.pnlTop.SuspendLayout()
        Me.pnlTopRight.SuspendLayout()
        Me.pnlChamgo.SuspendLayout()
        CType(Me.txtChamgo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCode.SuspendLayout()
        Me.PanelEx2.SuspendLayout()
        Me.pnlTopLeft.SuspendLayout()
        CType(Me.sprCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCode_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTitle.SuspendLayout()
        Me.pnlFilll.SuspendLayout()
        CType(Me.sprChamgo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprChamgo_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHistory.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTop.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTop.Controls.Add(Me.pnlTopRight)
        Me.pnlTop.Controls.Add(Me.pnlTopLeft)
        Me.pnlTop.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(603, 260)
        Me.pnlTop.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlTop.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTop.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTop.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTop.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTop.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTop.Style.GradientAngle = 90
        Me.pnlTop.TabIndex = 11
        Me.pnlTop.Text = "PanelEx1"
        '
        'pnlTopRight
        '
        Me.pnlTopRight.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTopRight.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTopRight.Controls.Add(Me.pnlChamgo)
        Me.pnlTopRight.Controls.Add(Me.pnlCode)
        Me.pnlTopRight.Controls.Add(Me.PanelEx2)
        Me.pnlTopRight.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTopRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTopRight.Location = New System.Drawing.Point(294, 0)
        Me.pnlTopRight.Name = "pnlTopRight"
        Me.pnlTopRight.Size = New System.Drawing.Size(309, 260)
        Me.pnlTopRight.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlTopRight.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTopRight.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTopRight.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTopRight.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTopRight.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTopRight.Style.GradientAngle = 90
        Me.pnlTopRight.TabIndex = 11
        '
        'pnlChamgo
        '
        Me.pnlChamgo.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlChamgo.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlChamgo.Controls.Add(Me.txtChamgo)
        Me.pnlChamgo.Controls.Add(Me.cmbChamgo)
        Me.pnlChamgo.Controls.Add(Me.cmdChamgoAdd)
        Me.pnlChamgo.Controls.Add(Me.cmdAdd)
        Me.pnlChamgo.Controls.Add(Me.cmdExit)
        Me.pnlChamgo.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlChamgo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlChamgo.Location = New System.Drawing.Point(0, 58)
        Me.pnlChamgo.Name = "pnlChamgo"
        Me.pnlChamgo.Size = New System.Drawing.Size(309, 202)
        Me.pnlChamgo.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlChamgo.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlChamgo.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlChamgo.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlChamgo.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlChamgo.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlChamgo.Style.GradientAngle = 90
        Me.pnlChamgo.TabIndex = 100
        Me.pnlChamgo.Text = "PanelEx3"
        '
        'txtChamgo
        '
        Me.txtChamgo.Location = New System.Drawing.Point(5, 31)
        Me.txtChamgo.Name = "txtChamgo"
        Me.txtChamgo.OcxState = CType(resources.GetObject("txtChamgo.OcxState"), System.Windows.Forms.AxHost.State)
        Me.txtChamgo.Size = New System.Drawing.Size(299, 126)
        Me.txtChamgo.TabIndex = 94
        '
        'cmbChamgo
        '
        Me.cmbChamgo.DisplayMember = "Text"
        Me.cmbChamgo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbChamgo.FormattingEnabled = True
        Me.cmbChamgo.ItemHeight = 15
        Me.cmbChamgo.Location = New System.Drawing.Point(5, 5)
        Me.cmbChamgo.Name = "cmbChamgo"
        Me.cmbChamgo.Size = New System.Drawing.Size(300, 21)
        Me.cmbChamgo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbChamgo.TabIndex = 90
        '
        'cmdChamgoAdd
        '
        Me.cmdChamgoAdd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdChamgoAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdChamgoAdd.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.cmdChamgoAdd.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdChamgoAdd.Location = New System.Drawing.Point(53, 163)
        Me.cmdChamgoAdd.Name = "cmdChamgoAdd"
        Me.cmdChamgoAdd.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.cmdChamgoAdd.Size = New System.Drawing.Size(112, 34)
        Me.cmdChamgoAdd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdChamgoAdd.Symbol = ChrW(&HF0C7)
        Me.cmdChamgoAdd.SymbolSize = 15.0!
        Me.cmdChamgoAdd.TabIndex = 91
        Me.cmdChamgoAdd.Text = "참고사항등록"
        '
        'cmdAdd
        '
        Me.cmdAdd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAdd.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.cmdAdd.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdAdd.Location = New System.Drawing.Point(167, 163)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.cmdAdd.Size = New System.Drawing.Size(67, 34)
        Me.cmdAdd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdAdd.Symbol = ChrW(&HF0FE)
        Me.cmdAdd.SymbolSize = 15.0!
        Me.cmdAdd.TabIndex = 92
        Me.cmdAdd.Text = "추가"
        '
        'cmdExit
        '
        Me.cmdExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExit.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.cmdExit.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(236, 163)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.cmdExit.Size = New System.Drawing.Size(67, 34)
        Me.cmdExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdExit.Symbol = ChrW(&HF011)
        Me.cmdExit.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdExit.SymbolSize = 15.0!
        Me.cmdExit.TabIndex = 93
        Me.cmdExit.Text = "종료"
        '
        'pnlCode
        '
        Me.pnlCode.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlCode.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlCode.Controls.Add(Me.txtYsmyung)
        Me.pnlCode.Controls.Add(Me.txtJyDup)
        Me.pnlCode.Controls.Add(Me.txtYscode)
        Me.pnlCode.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlCode.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCode.Location = New System.Drawing.Point(0, 30)
        Me.pnlCode.Name = "pnlCode"
        Me.pnlCode.Size = New System.Drawing.Size(309, 28)
        Me.pnlCode.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlCode.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlCode.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlCode.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlCode.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlCode.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlCode.Style.GradientAngle = 90
        Me.pnlCode.TabIndex = 96
        '
        'txtYsmyung
        '
        '
        '
        '
        Me.txtYsmyung.Border.Class = "TextBoxBorder"
        Me.txtYsmyung.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtYsmyung.Location = New System.Drawing.Point(94, 4)
        Me.txtYsmyung.Name = "txtYsmyung"
        Me.txtYsmyung.PreventEnterBeep = True
        Me.txtYsmyung.Size = New System.Drawing.Size(210, 21)
        Me.txtYsmyung.TabIndex = 93
        '
        'txtJyDup
        '
        '
        '
        '
        Me.txtJyDup.Border.Class = "TextBoxBorder"
        Me.txtJyDup.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtJyDup.Location = New System.Drawing.Point(63, 4)
        Me.txtJyDup.Name = "txtJyDup"
        Me.txtJyDup.PreventEnterBeep = True
        Me.txtJyDup.Size = New System.Drawing.Size(30, 21)
        Me.txtJyDup.TabIndex = 94
        '
        'txtYscode
        '
        '
        '
        '
        Me.txtYscode.Border.Class = "TextBoxBorder"
        Me.txtYscode.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtYscode.Location = New System.Drawing.Point(4, 4)
        Me.txtYscode.Name = "txtYscode"
        Me.txtYscode.PreventEnterBeep = True
        Me.txtYscode.Size = New System.Drawing.Size(58, 21)
        Me.txtYscode.TabIndex = 95
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx2.Controls.Add(Me.LabelX1)
        Me.PanelEx2.Controls.Add(Me.ButtonX1)
        Me.PanelEx2.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx2.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(309, 30)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 84
        '
        'LabelX1
        '
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LabelX1.Location = New System.Drawing.Point(3, 7)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(140, 16)
        Me.LabelX1.Symbol = ChrW(&HF00B)
        Me.LabelX1.SymbolColor = System.Drawing.Color.Blue
        Me.LabelX1.SymbolSize = 14.0!
        Me.LabelX1.TabIndex = 193
        Me.LabelX1.Text = "참고사항입력"
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ButtonX1.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.ButtonX1.Location = New System.Drawing.Point(353, 17)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.ButtonX1.Size = New System.Drawing.Size(26, 26)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX1.Symbol = ChrW(&HF021)
        Me.ButtonX1.SymbolColor = System.Drawing.Color.DarkCyan
        Me.ButtonX1.SymbolSize = 16.0!
        Me.ButtonX1.TabIndex = 192
        '
        'pnlTopLeft
        '
        Me.pnlTopLeft.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTopLeft.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTopLeft.Controls.Add(Me.sprCode)
        Me.pnlTopLeft.Controls.Add(Me.pnlTitle)
        Me.pnlTopLeft.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTopLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlTopLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlTopLeft.Name = "pnlTopLeft"
        Me.pnlTopLeft.Size = New System.Drawing.Size(294, 260)
        Me.pnlTopLeft.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlTopLeft.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTopLeft.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTopLeft.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTopLeft.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTopLeft.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTopLeft.Style.GradientAngle = 90
        Me.pnlTopLeft.TabIndex = 4
        '
        'sprCode
        '
        Me.sprCode.AccessibleDescription = "sprCode, Sheet1, Row 0, Column 0, "
        Me.sprCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprCode.Location = New System.Drawing.Point(0, 30)
        Me.sprCode.Name = "sprCode"
        Me.sprCode.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprCode_Sheet1})
        Me.sprCode.Size = New System.Drawing.Size(294, 230)
        Me.sprCode.TabIndex = 81
        '
        'sprCode_Sheet1
        '
        Me.sprCode_Sheet1.Reset()
        Me.sprCode_Sheet1.SheetName = "Sheet1"
        Me.sprCode_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprCode_Sheet1.ColumnCount = 3
        Me.sprCode_Sheet1.RowCount = 10
        Me.sprCode_Sheet1.RowHeader.ColumnCount = 0
        Me.sprCode_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprCode_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCode_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprCode_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.sprCode_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "참고사항"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "비고"
        Me.sprCode_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprCode_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprCode_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCode_Sheet1.Columns.Get(0).Label = "코드"
        Me.sprCode_Sheet1.Columns.Get(0).Locked = True
        Me.sprCode_Sheet1.Columns.Get(0).Tag = "코드"
        Me.sprCode_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprCode_Sheet1.Columns.Get(0).Width = 71.0!
        TextCellType2.Multiline = True
        Me.sprCode_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.sprCode_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCode_Sheet1.Columns.Get(1).Label = "참고사항"
        Me.sprCode_Sheet1.Columns.Get(1).Tag = "참고사항"
        Me.sprCode_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprCode_Sheet1.Columns.Get(1).Width = 201.0!
        TextCellType3.Multiline = True
        Me.sprCode_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.sprCode_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCode_Sheet1.Columns.Get(2).Label = "비고"
        Me.sprCode_Sheet1.Columns.Get(2).Locked = True
        Me.sprCode_Sheet1.Columns.Get(2).Tag = "비고"
        Me.sprCode_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprCode_Sheet1.Columns.Get(2).Width = 120.0!
        Me.sprCode_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.DefaultStyle.Locked = False
        Me.sprCode_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprCode_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCode_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprCode_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprCode_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprCode_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprCode_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprCode_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprCode_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.SheetCornerStyle.Locked = False
        Me.sprCode_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'pnlTitle
        '
        Me.pnlTitle.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlTitle.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlTitle.Controls.Add(Me.lblTitle1)
        Me.pnlTitle.Controls.Add(Me.cmdRefresh)
        Me.pnlTitle.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(294, 30)
        Me.pnlTitle.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlTitle.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlTitle.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlTitle.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTitle.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlTitle.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlTitle.Style.GradientAngle = 90
        Me.pnlTitle.TabIndex = 80
        '
        'lblTitle1
        '
        '
        '
        '
        Me.lblTitle1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblTitle1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblTitle1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblTitle1.Location = New System.Drawing.Point(3, 7)
        Me.lblTitle1.Name = "lblTitle1"
        Me.lblTitle1.Size = New System.Drawing.Size(140, 16)
        Me.lblTitle1.Symbol = ChrW(&HF00B)
        Me.lblTitle1.SymbolColor = System.Drawing.Color.Blue
        Me.lblTitle1.SymbolSize = 14.0!
        Me.lblTitle1.TabIndex = 193
        Me.lblTitle1.Text = "참고사항조회"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdRefresh.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.cmdRefresh.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.cmdRefresh.Location = New System.Drawing.Point(353, 17)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.cmdRefresh.Size = New System.Drawing.Size(26, 26)
        Me.cmdRefresh.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdRefresh.Symbol = ChrW(&HF021)
        Me.cmdRefresh.SymbolColor = System.Drawing.Color.DarkCyan
        Me.cmdRefresh.SymbolSize = 16.0!
        Me.cmdRefresh.TabIndex = 192
        '
        'pnlFilll
        '
        Me.pnlFilll.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlFilll.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlFilll.Controls.Add(Me.txtInfo)
        Me.pnlFilll.Controls.Add(Me.lbl_Format)
        Me.pnlFilll.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlFilll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFilll.Location = New System.Drawing.Point(0, 260)
        Me.pnlFilll.Name = "pnlFilll"
        Me.pnlFilll.Size = New System.Drawing.Size(603, 405)
        Me.pnlFilll.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlFilll.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlFilll.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlFilll.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlFilll.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlFilll.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlFilll.Style.GradientAngle = 90
        Me.pnlFilll.TabIndex = 15
        '
        'txtInfo
        '
        '
        '
        '
        Me.txtInfo.BackgroundStyle.Class = "RichTextBoxBorder"
        Me.txtInfo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtInfo.Location = New System.Drawing.Point(0, 23)
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.Rtf = resources.GetString("txtInfo.Rtf")
        Me.txtInfo.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtInfo.Size = New System.Drawing.Size(602, 145)
        Me.txtInfo.TabIndex = 130
        Me.txtInfo.Text = "특정내역의 구분코드가 없는 경우에는 기타 줄번호(확장번호)단위의 기타내역에 기재" & Global.Microsoft.VisualBasic.ChrW(10) & " - 평문(Fre" &
    "eText)  " & Global.Microsoft.VisualBasic.ChrW(10) & "※ 영문(700자), 한글(350자)"
        '
        'lbl_Format
        '
        '
        '
        '
        Me.lbl_Format.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl_Format.FontBold = True
        Me.lbl_Format.ForeColor = System.Drawing.Color.Black
        Me.lbl_Format.Location = New System.Drawing.Point(3, 3)
        Me.lbl_Format.Name = "lbl_Format"
        Me.lbl_Format.Size = New System.Drawing.Size(597, 18)
        Me.lbl_Format.SymbolSize = 10.0!
        Me.lbl_Format.TabIndex = 129
        Me.lbl_Format.Text = "형식:S숫자, X:문자, V소숫점"
        '
        'btnSeek
        '
        Me.btnSeek.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSeek.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSeek.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btnSeek.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnSeek.Location = New System.Drawing.Point(545, 4)
        Me.btnSeek.Name = "btnSeek"
        Me.btnSeek.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnSeek.Size = New System.Drawing.Size(55, 20)
        Me.btnSeek.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnSeek.Symbol = ChrW(&HF002)
        Me.btnSeek.SymbolSize = 9.0!
        Me.btnSeek.TabIndex = 204
        Me.btnSeek.Text = "조회"
        '
        'dtpEymd
        '
        Me.dtpEymd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpEymd.Location = New System.Drawing.Point(456, 3)
        Me.dtpEymd.Name = "dtpEymd"
        Me.dtpEymd.Size = New System.Drawing.Size(86, 21)
        Me.dtpEymd.TabIndex = 203
        '
        'dtpSymd
        '
        Me.dtpSymd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpSymd.Location = New System.Drawing.Point(367, 3)
        Me.dtpSymd.Name = "dtpSymd"
        Me.dtpSymd.Size = New System.Drawing.Size(86, 21)
        Me.dtpSymd.TabIndex = 202
        '
        'LabelX2
        '
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Location = New System.Drawing.Point(320, 5)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(42, 17)
        Me.LabelX2.TabIndex = 201
        Me.LabelX2.Text = "기간"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'sprChamgo
        '
        Me.sprChamgo.AccessibleDescription = "sprChamgo, Sheet1, Row 0, Column 0, "
        Me.sprChamgo.Location = New System.Drawing.Point(2, 28)
        Me.sprChamgo.Name = "sprChamgo"
        Me.sprChamgo.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprChamgo_Sheet1})
        Me.sprChamgo.Size = New System.Drawing.Size(601, 207)
        Me.sprChamgo.TabIndex = 132
        Me.sprChamgo.SetActiveViewport(0, 1, 0)
        '
        'sprChamgo_Sheet1
        '
        Me.sprChamgo_Sheet1.Reset()
        Me.sprChamgo_Sheet1.SheetName = "Sheet1"
        Me.sprChamgo_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprChamgo_Sheet1.ColumnCount = 7
        Me.sprChamgo_Sheet1.RowCount = 0
        Me.sprChamgo_Sheet1.RowHeader.ColumnCount = 0
        Me.sprChamgo_Sheet1.ActiveColumnIndex = -1
        Me.sprChamgo_Sheet1.ActiveRowIndex = -1
        Me.sprChamgo_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChamgo_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChamgo_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprChamgo_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChamgo_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChamgo_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprChamgo_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprChamgo_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.sprChamgo_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprChamgo_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "입력일자"
        Me.sprChamgo_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "분류"
        Me.sprChamgo_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "약수가코드"
        Me.sprChamgo_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Dup"
        Me.sprChamgo_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "참고사항"
        Me.sprChamgo_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "구분"
        Me.sprChamgo_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "일자"
        Me.sprChamgo_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChamgo_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChamgo_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprChamgo_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChamgo_Sheet1.Columns.Get(0).Label = "입력일자"
        Me.sprChamgo_Sheet1.Columns.Get(0).Locked = True
        Me.sprChamgo_Sheet1.Columns.Get(0).Tag = "입력일자"
        Me.sprChamgo_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprChamgo_Sheet1.Columns.Get(0).Width = 78.0!
        Me.sprChamgo_Sheet1.Columns.Get(1).CellType = TextCellType4
        Me.sprChamgo_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprChamgo_Sheet1.Columns.Get(1).Label = "분류"
        Me.sprChamgo_Sheet1.Columns.Get(1).Locked = True
        Me.sprChamgo_Sheet1.Columns.Get(1).Tag = "분류"
        Me.sprChamgo_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprChamgo_Sheet1.Columns.Get(1).Width = 58.0!
        Me.sprChamgo_Sheet1.Columns.Get(2).CellType = TextCellType5
        Me.sprChamgo_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChamgo_Sheet1.Columns.Get(2).Label = "약수가코드"
        Me.sprChamgo_Sheet1.Columns.Get(2).Locked = True
        Me.sprChamgo_Sheet1.Columns.Get(2).Tag = "약수가코드"
        Me.sprChamgo_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprChamgo_Sheet1.Columns.Get(2).Width = 75.0!
        Me.sprChamgo_Sheet1.Columns.Get(3).CellType = TextCellType6
        Me.sprChamgo_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChamgo_Sheet1.Columns.Get(3).Label = "Dup"
        Me.sprChamgo_Sheet1.Columns.Get(3).Locked = True
        Me.sprChamgo_Sheet1.Columns.Get(3).Tag = "Dup"
        Me.sprChamgo_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprChamgo_Sheet1.Columns.Get(3).Width = 43.0!
        TextCellType7.Multiline = True
        Me.sprChamgo_Sheet1.Columns.Get(4).CellType = TextCellType7
        Me.sprChamgo_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChamgo_Sheet1.Columns.Get(4).Label = "참고사항"
        Me.sprChamgo_Sheet1.Columns.Get(4).Locked = True
        Me.sprChamgo_Sheet1.Columns.Get(4).Tag = "참고사항"
        Me.sprChamgo_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprChamgo_Sheet1.Columns.Get(4).Width = 323.0!
        Me.sprChamgo_Sheet1.Columns.Get(5).CellType = TextCellType8
        Me.sprChamgo_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChamgo_Sheet1.Columns.Get(5).Label = "구분"
        Me.sprChamgo_Sheet1.Columns.Get(5).Locked = True
        Me.sprChamgo_Sheet1.Columns.Get(5).Tag = "구분"
        Me.sprChamgo_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprChamgo_Sheet1.Columns.Get(5).Width = 45.0!
        Me.sprChamgo_Sheet1.Columns.Get(6).CellType = TextCellType9
        Me.sprChamgo_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChamgo_Sheet1.Columns.Get(6).Label = "일자"
        Me.sprChamgo_Sheet1.Columns.Get(6).Locked = True
        Me.sprChamgo_Sheet1.Columns.Get(6).Tag = "일자"
        Me.sprChamgo_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprChamgo_Sheet1.Columns.Get(6).Width = 80.0!
        Me.sprChamgo_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChamgo_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChamgo_Sheet1.DefaultStyle.Locked = False
        Me.sprChamgo_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChamgo_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChamgo_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprChamgo_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChamgo_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChamgo_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprChamgo_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprChamgo_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprChamgo_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprChamgo_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprChamgo_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprChamgo_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChamgo_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChamgo_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprChamgo_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChamgo_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChamgo_Sheet1.SheetCornerStyle.Locked = False
        Me.sprChamgo_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChamgo_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'LabelX7
        '
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.FontBold = True
        Me.LabelX7.ForeColor = System.Drawing.Color.Black
        Me.LabelX7.Location = New System.Drawing.Point(5, 4)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(317, 18)
        Me.LabelX7.SymbolSize = 10.0!
        Me.LabelX7.TabIndex = 131
        Me.LabelX7.Text = "참고사항 전체내역(입원-입원기간, 외래-전월~해당월)"
        Me.LabelX7.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'pnlHistory
        '
        Me.pnlHistory.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlHistory.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlHistory.Controls.Add(Me.LabelX2)
        Me.pnlHistory.Controls.Add(Me.btnSeek)
        Me.pnlHistory.Controls.Add(Me.LabelX7)
        Me.pnlHistory.Controls.Add(Me.dtpEymd)
        Me.pnlHistory.Controls.Add(Me.sprChamgo)
        Me.pnlHistory.Controls.Add(Me.dtpSymd)
        Me.pnlHistory.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlHistory.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlHistory.Location = New System.Drawing.Point(0, 427)
        Me.pnlHistory.Name = "pnlHistory"
        Me.pnlHistory.Size = New System.Drawing.Size(603, 238)
        Me.pnlHistory.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlHistory.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlHistory.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlHistory.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlHistory.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlHistory.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlHistory.Style.GradientAngle = 90
        Me.pnlHistory.TabIndex = 25
        '
        'frmSimsaChamgo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(603, 665)
        Me.Controls.Add(Me.pnlHistory)
        Me.Controls.Add(Me.pnlFilll)
        Me.Controls.Add(Me.pnlTop)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(2500, 1500)
        Me.Name = "frmSimsaChamgo"
        Me.Text = "참고사항 추가"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTopRight.ResumeLayout(False)
        Me.pnlChamgo.ResumeLayout(False)
        CType(Me.txtChamgo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCode.ResumeLayout(False)
        Me.PanelEx2.ResumeLayout(False)
        Me.pnlTopLeft.ResumeLayout(False)
        CType(Me.sprCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCode_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTitle.ResumeLayout(False)
        Me.pnlFilll.ResumeLayout(False)
        CType(Me.sprChamgo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprChamgo_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHistory.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnlTopRight As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnlTopLeft As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnlFilll As DevComponents.DotNetBar.PanelEx
    Friend WithEvents sprCode As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprCode_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlTitle As DevComponents.DotNetBar.PanelEx
    Friend WithEvents lblTitle1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmdRefresh As DevComponents.DotNetBar.ButtonX
    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Public WithEvents txtInfo As DevComponents.DotNetBar.Controls.RichTextBoxEx
    Friend WithEvents lbl_Format As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprChamgo As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprChamgo_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents pnlChamgo As DevComponents.DotNetBar.PanelEx
    Friend WithEvents txtChamgo As AxXtremeSuiteControls.AxFlatEdit
    Public WithEvents cmbChamgo As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents cmdChamgoAdd As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdAdd As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents pnlCode As DevComponents.DotNetBar.PanelEx
    Public WithEvents txtYsmyung As DevComponents.DotNetBar.Controls.TextBoxX
    Public WithEvents txtJyDup As DevComponents.DotNetBar.Controls.TextBoxX
    Public WithEvents txtYscode As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents btnSeek As DevComponents.DotNetBar.ButtonX
    Friend WithEvents dtpEymd As DateTimePicker
    Friend WithEvents dtpSymd As DateTimePicker
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents pnlHistory As DevComponents.DotNetBar.PanelEx
End Class
