<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEDIDecisionReport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEDIDecisionReport))
        Dim EnhancedFocusIndicatorRenderer1 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim EnhancedScrollBarRenderer2 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim ComplexBorder1 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, System.Drawing.Color.Blue), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), False, False)
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.dtpYm = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX23 = New DevComponents.DotNetBar.LabelX()
        Me.btnPrint = New DevComponents.DotNetBar.ButtonX()
        Me.btnCancel = New DevComponents.DotNetBar.ButtonX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.lblEymd = New DevComponents.DotNetBar.LabelX()
        Me.txtReason = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.txtBigo = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.lblKumak = New DevComponents.DotNetBar.LabelX()
        Me.lblJiwoncode = New DevComponents.DotNetBar.LabelX()
        Me.lblBojongGubun = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.lblChungguNO = New DevComponents.DotNetBar.LabelX()
        Me.LabelX37 = New DevComponents.DotNetBar.LabelX()
        Me.lblDamdangTel = New DevComponents.DotNetBar.LabelX()
        Me.LabelX35 = New DevComponents.DotNetBar.LabelX()
        Me.lblDocuNumber = New DevComponents.DotNetBar.LabelX()
        Me.lblSimsaChasu = New DevComponents.DotNetBar.LabelX()
        Me.LabelX29 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX28 = New DevComponents.DotNetBar.LabelX()
        Me.lblYeonNO = New DevComponents.DotNetBar.LabelX()
        Me.lblDamdangJa = New DevComponents.DotNetBar.LabelX()
        Me.lblDamdangBuseo = New DevComponents.DotNetBar.LabelX()
        Me.lblChilyun = New DevComponents.DotNetBar.LabelX()
        Me.lblJupsuNO = New DevComponents.DotNetBar.LabelX()
        Me.lblJChasu = New DevComponents.DotNetBar.LabelX()
        Me.lblTYmd = New DevComponents.DotNetBar.LabelX()
        Me.lblChasu = New DevComponents.DotNetBar.LabelX()
        Me.lblSaup = New DevComponents.DotNetBar.LabelX()
        Me.lblYoyangName = New DevComponents.DotNetBar.LabelX()
        Me.lblYoyangKiho = New DevComponents.DotNetBar.LabelX()
        Me.lblVersion = New DevComponents.DotNetBar.LabelX()
        Me.lblSeosik = New DevComponents.DotNetBar.LabelX()
        Me.LabelX26 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX25 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX22 = New DevComponents.DotNetBar.LabelX()
        Me.txtChamgo = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.Line1 = New DevComponents.DotNetBar.Controls.Line()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.sprJungsanList = New FarPoint.Win.Spread.FpSpread()
        Me.sprJungsanList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.spr = New FarPoint.Win.Spread.FpSpread()
        Me.spr_원외처방내역 = New FarPoint.Win.Spread.SheetView()
        Me.PanelEx2.SuspendLayout()
        CType(Me.dtpYm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx1.SuspendLayout()
        CType(Me.sprJungsanList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprJungsanList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_원외처방내역, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx2.Controls.Add(Me.dtpYm)
        Me.PanelEx2.Controls.Add(Me.LabelX23)
        Me.PanelEx2.Controls.Add(Me.btnPrint)
        Me.PanelEx2.Controls.Add(Me.btnCancel)
        Me.PanelEx2.Controls.Add(Me.btnExit)
        Me.PanelEx2.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx2.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(1084, 32)
        Me.PanelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 25
        '
        'dtpYm
        '
        Me.dtpYm.AllowEmptyState = False
        '
        '
        '
        Me.dtpYm.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpYm.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpYm.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpYm.ButtonDropDown.Visible = True
        Me.dtpYm.CustomFormat = "yyyy-MM"
        Me.dtpYm.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.dtpYm.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center
        Me.dtpYm.IsPopupCalendarOpen = False
        Me.dtpYm.Location = New System.Drawing.Point(76, 5)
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
        'LabelX23
        '
        Me.LabelX23.AutoSize = True
        Me.LabelX23.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX23.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX23.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX23.Location = New System.Drawing.Point(2, 7)
        Me.LabelX23.Name = "LabelX23"
        Me.LabelX23.Size = New System.Drawing.Size(84, 19)
        Me.LabelX23.Symbol = ChrW(&HF0DA)
        Me.LabelX23.SymbolSize = 10.0!
        Me.LabelX23.TabIndex = 76
        Me.LabelX23.Text = "해당년월"
        '
        'btnPrint
        '
        Me.btnPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnPrint.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnPrint.Location = New System.Drawing.Point(829, 0)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(85, 32)
        Me.btnPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnPrint.Symbol = ChrW(&HF02F)
        Me.btnPrint.SymbolSize = 15.0!
        Me.btnPrint.TabIndex = 74
        Me.btnPrint.Text = "출력(&P)"
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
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
        Me.btnExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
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
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.lblEymd)
        Me.PanelEx1.Controls.Add(Me.txtReason)
        Me.PanelEx1.Controls.Add(Me.txtBigo)
        Me.PanelEx1.Controls.Add(Me.lblKumak)
        Me.PanelEx1.Controls.Add(Me.lblJiwoncode)
        Me.PanelEx1.Controls.Add(Me.lblBojongGubun)
        Me.PanelEx1.Controls.Add(Me.LabelX6)
        Me.PanelEx1.Controls.Add(Me.lblChungguNO)
        Me.PanelEx1.Controls.Add(Me.LabelX37)
        Me.PanelEx1.Controls.Add(Me.lblDamdangTel)
        Me.PanelEx1.Controls.Add(Me.LabelX35)
        Me.PanelEx1.Controls.Add(Me.lblDocuNumber)
        Me.PanelEx1.Controls.Add(Me.lblSimsaChasu)
        Me.PanelEx1.Controls.Add(Me.LabelX29)
        Me.PanelEx1.Controls.Add(Me.LabelX28)
        Me.PanelEx1.Controls.Add(Me.lblYeonNO)
        Me.PanelEx1.Controls.Add(Me.lblDamdangJa)
        Me.PanelEx1.Controls.Add(Me.lblDamdangBuseo)
        Me.PanelEx1.Controls.Add(Me.lblChilyun)
        Me.PanelEx1.Controls.Add(Me.lblJupsuNO)
        Me.PanelEx1.Controls.Add(Me.lblJChasu)
        Me.PanelEx1.Controls.Add(Me.lblTYmd)
        Me.PanelEx1.Controls.Add(Me.lblChasu)
        Me.PanelEx1.Controls.Add(Me.lblSaup)
        Me.PanelEx1.Controls.Add(Me.lblYoyangName)
        Me.PanelEx1.Controls.Add(Me.lblYoyangKiho)
        Me.PanelEx1.Controls.Add(Me.lblVersion)
        Me.PanelEx1.Controls.Add(Me.lblSeosik)
        Me.PanelEx1.Controls.Add(Me.LabelX26)
        Me.PanelEx1.Controls.Add(Me.LabelX25)
        Me.PanelEx1.Controls.Add(Me.LabelX22)
        Me.PanelEx1.Controls.Add(Me.txtChamgo)
        Me.PanelEx1.Controls.Add(Me.LabelX20)
        Me.PanelEx1.Controls.Add(Me.LabelX19)
        Me.PanelEx1.Controls.Add(Me.LabelX18)
        Me.PanelEx1.Controls.Add(Me.LabelX17)
        Me.PanelEx1.Controls.Add(Me.LabelX16)
        Me.PanelEx1.Controls.Add(Me.Line1)
        Me.PanelEx1.Controls.Add(Me.LabelX14)
        Me.PanelEx1.Controls.Add(Me.LabelX15)
        Me.PanelEx1.Controls.Add(Me.LabelX8)
        Me.PanelEx1.Controls.Add(Me.LabelX9)
        Me.PanelEx1.Controls.Add(Me.LabelX11)
        Me.PanelEx1.Controls.Add(Me.LabelX12)
        Me.PanelEx1.Controls.Add(Me.LabelX13)
        Me.PanelEx1.Controls.Add(Me.LabelX3)
        Me.PanelEx1.Controls.Add(Me.LabelX2)
        Me.PanelEx1.Controls.Add(Me.LabelX1)
        Me.PanelEx1.Controls.Add(Me.LabelX5)
        Me.PanelEx1.Controls.Add(Me.sprJungsanList)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Location = New System.Drawing.Point(0, 32)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(1084, 322)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 29
        '
        'lblEymd
        '
        Me.lblEymd.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblEymd.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblEymd.BackgroundStyle.BorderBottomWidth = 1
        Me.lblEymd.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarCaptionBackground
        Me.lblEymd.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblEymd.BackgroundStyle.BorderLeftWidth = 1
        Me.lblEymd.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblEymd.BackgroundStyle.BorderRightWidth = 1
        Me.lblEymd.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblEymd.BackgroundStyle.BorderTopWidth = 1
        Me.lblEymd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblEymd.Location = New System.Drawing.Point(666, 57)
        Me.lblEymd.Name = "lblEymd"
        Me.lblEymd.Size = New System.Drawing.Size(79, 21)
        Me.lblEymd.TabIndex = 121
        '
        'txtReason
        '
        Me.txtReason.BackColorRichTextBox = System.Drawing.Color.White
        '
        '
        '
        Me.txtReason.BackgroundStyle.Class = "RichTextBoxBorder"
        Me.txtReason.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtReason.ForeColor = System.Drawing.Color.Blue
        Me.txtReason.Location = New System.Drawing.Point(435, 211)
        Me.txtReason.Name = "txtReason"
        Me.txtReason.ReadOnly = True
        Me.txtReason.Rtf = resources.GetString("txtReason.Rtf")
        Me.txtReason.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.txtReason.Size = New System.Drawing.Size(644, 38)
        Me.txtReason.TabIndex = 151
        '
        'txtBigo
        '
        Me.txtBigo.BackColorRichTextBox = System.Drawing.Color.White
        '
        '
        '
        Me.txtBigo.BackgroundStyle.Class = "RichTextBoxBorder"
        Me.txtBigo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtBigo.ForeColor = System.Drawing.Color.Blue
        Me.txtBigo.Location = New System.Drawing.Point(435, 250)
        Me.txtBigo.Name = "txtBigo"
        Me.txtBigo.ReadOnly = True
        Me.txtBigo.Rtf = resources.GetString("txtBigo.Rtf")
        Me.txtBigo.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.txtBigo.Size = New System.Drawing.Size(644, 68)
        Me.txtBigo.TabIndex = 150
        '
        'lblKumak
        '
        Me.lblKumak.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblKumak.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblKumak.BackgroundStyle.BorderBottomWidth = 1
        Me.lblKumak.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarCaptionBackground
        Me.lblKumak.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblKumak.BackgroundStyle.BorderLeftWidth = 1
        Me.lblKumak.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblKumak.BackgroundStyle.BorderRightWidth = 1
        Me.lblKumak.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblKumak.BackgroundStyle.BorderTopWidth = 1
        Me.lblKumak.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblKumak.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblKumak.ForeColor = System.Drawing.Color.Blue
        Me.lblKumak.Location = New System.Drawing.Point(926, 184)
        Me.lblKumak.Name = "lblKumak"
        Me.lblKumak.Size = New System.Drawing.Size(153, 21)
        Me.lblKumak.TabIndex = 149
        Me.lblKumak.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblJiwoncode
        '
        Me.lblJiwoncode.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblJiwoncode.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJiwoncode.BackgroundStyle.BorderBottomWidth = 1
        Me.lblJiwoncode.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarCaptionBackground
        Me.lblJiwoncode.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJiwoncode.BackgroundStyle.BorderLeftWidth = 1
        Me.lblJiwoncode.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJiwoncode.BackgroundStyle.BorderRightWidth = 1
        Me.lblJiwoncode.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJiwoncode.BackgroundStyle.BorderTopWidth = 1
        Me.lblJiwoncode.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblJiwoncode.Location = New System.Drawing.Point(666, 82)
        Me.lblJiwoncode.Name = "lblJiwoncode"
        Me.lblJiwoncode.Size = New System.Drawing.Size(79, 21)
        Me.lblJiwoncode.TabIndex = 148
        '
        'lblBojongGubun
        '
        Me.lblBojongGubun.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblBojongGubun.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblBojongGubun.BackgroundStyle.BorderBottomWidth = 1
        Me.lblBojongGubun.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarCaptionBackground
        Me.lblBojongGubun.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblBojongGubun.BackgroundStyle.BorderLeftWidth = 1
        Me.lblBojongGubun.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblBojongGubun.BackgroundStyle.BorderRightWidth = 1
        Me.lblBojongGubun.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblBojongGubun.BackgroundStyle.BorderTopWidth = 1
        Me.lblBojongGubun.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblBojongGubun.Location = New System.Drawing.Point(995, 107)
        Me.lblBojongGubun.Name = "lblBojongGubun"
        Me.lblBojongGubun.Size = New System.Drawing.Size(84, 21)
        Me.lblBojongGubun.TabIndex = 147
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX6.Location = New System.Drawing.Point(916, 107)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(74, 19)
        Me.LabelX6.Symbol = ChrW(&HF0DA)
        Me.LabelX6.SymbolSize = 10.0!
        Me.LabelX6.TabIndex = 146
        Me.LabelX6.Text = "보험종별"
        Me.LabelX6.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblChungguNO
        '
        Me.lblChungguNO.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblChungguNO.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChungguNO.BackgroundStyle.BorderBottomWidth = 1
        Me.lblChungguNO.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarCaptionBackground
        Me.lblChungguNO.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChungguNO.BackgroundStyle.BorderLeftWidth = 1
        Me.lblChungguNO.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChungguNO.BackgroundStyle.BorderRightWidth = 1
        Me.lblChungguNO.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChungguNO.BackgroundStyle.BorderTopWidth = 1
        Me.lblChungguNO.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblChungguNO.Location = New System.Drawing.Point(995, 57)
        Me.lblChungguNO.Name = "lblChungguNO"
        Me.lblChungguNO.Size = New System.Drawing.Size(84, 21)
        Me.lblChungguNO.TabIndex = 145
        '
        'LabelX37
        '
        Me.LabelX37.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX37.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX37.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX37.Location = New System.Drawing.Point(360, 132)
        Me.LabelX37.Name = "LabelX37"
        Me.LabelX37.Size = New System.Drawing.Size(74, 19)
        Me.LabelX37.Symbol = ChrW(&HF0DA)
        Me.LabelX37.SymbolSize = 10.0!
        Me.LabelX37.TabIndex = 141
        Me.LabelX37.Text = "안내사항"
        Me.LabelX37.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblDamdangTel
        '
        Me.lblDamdangTel.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblDamdangTel.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangTel.BackgroundStyle.BorderBottomWidth = 1
        Me.lblDamdangTel.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarCaptionBackground
        Me.lblDamdangTel.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangTel.BackgroundStyle.BorderLeftWidth = 1
        Me.lblDamdangTel.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangTel.BackgroundStyle.BorderRightWidth = 1
        Me.lblDamdangTel.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangTel.BackgroundStyle.BorderTopWidth = 1
        Me.lblDamdangTel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblDamdangTel.Location = New System.Drawing.Point(666, 107)
        Me.lblDamdangTel.Name = "lblDamdangTel"
        Me.lblDamdangTel.Size = New System.Drawing.Size(178, 21)
        Me.lblDamdangTel.TabIndex = 140
        '
        'LabelX35
        '
        Me.LabelX35.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX35.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX35.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX35.Location = New System.Drawing.Point(591, 82)
        Me.LabelX35.Name = "LabelX35"
        Me.LabelX35.Size = New System.Drawing.Size(74, 19)
        Me.LabelX35.Symbol = ChrW(&HF0DA)
        Me.LabelX35.SymbolSize = 10.0!
        Me.LabelX35.TabIndex = 139
        Me.LabelX35.Text = "지원코드"
        Me.LabelX35.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblDocuNumber
        '
        Me.lblDocuNumber.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblDocuNumber.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDocuNumber.BackgroundStyle.BorderBottomColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarCaptionBackground
        Me.lblDocuNumber.BackgroundStyle.BorderBottomWidth = 1
        Me.lblDocuNumber.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarCaptionBackground
        Me.lblDocuNumber.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDocuNumber.BackgroundStyle.BorderLeftWidth = 1
        Me.lblDocuNumber.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDocuNumber.BackgroundStyle.BorderRightWidth = 1
        Me.lblDocuNumber.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDocuNumber.BackgroundStyle.BorderTopWidth = 1
        Me.lblDocuNumber.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblDocuNumber.Location = New System.Drawing.Point(435, 82)
        Me.lblDocuNumber.Name = "lblDocuNumber"
        Me.lblDocuNumber.Size = New System.Drawing.Size(155, 21)
        Me.lblDocuNumber.TabIndex = 138
        '
        'lblSimsaChasu
        '
        Me.lblSimsaChasu.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblSimsaChasu.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSimsaChasu.BackgroundStyle.BorderBottomWidth = 1
        Me.lblSimsaChasu.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarCaptionBackground
        Me.lblSimsaChasu.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSimsaChasu.BackgroundStyle.BorderLeftWidth = 1
        Me.lblSimsaChasu.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSimsaChasu.BackgroundStyle.BorderRightWidth = 1
        Me.lblSimsaChasu.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSimsaChasu.BackgroundStyle.BorderTopWidth = 1
        Me.lblSimsaChasu.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSimsaChasu.Location = New System.Drawing.Point(843, 57)
        Me.lblSimsaChasu.Name = "lblSimsaChasu"
        Me.lblSimsaChasu.Size = New System.Drawing.Size(67, 21)
        Me.lblSimsaChasu.TabIndex = 135
        '
        'LabelX29
        '
        Me.LabelX29.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX29.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX29.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX29.Location = New System.Drawing.Point(916, 57)
        Me.LabelX29.Name = "LabelX29"
        Me.LabelX29.Size = New System.Drawing.Size(74, 19)
        Me.LabelX29.Symbol = ChrW(&HF0DA)
        Me.LabelX29.SymbolSize = 10.0!
        Me.LabelX29.TabIndex = 133
        Me.LabelX29.Text = "청구번호"
        Me.LabelX29.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX28
        '
        Me.LabelX28.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX28.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX28.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX28.Location = New System.Drawing.Point(744, 57)
        Me.LabelX28.Name = "LabelX28"
        Me.LabelX28.Size = New System.Drawing.Size(101, 19)
        Me.LabelX28.Symbol = ChrW(&HF0DA)
        Me.LabelX28.SymbolSize = 10.0!
        Me.LabelX28.TabIndex = 132
        Me.LabelX28.Text = "심사차수"
        Me.LabelX28.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblYeonNO
        '
        Me.lblYeonNO.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblYeonNO.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblYeonNO.BackgroundStyle.BorderBottomWidth = 1
        Me.lblYeonNO.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarCaptionBackground
        Me.lblYeonNO.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblYeonNO.BackgroundStyle.BorderLeftWidth = 1
        Me.lblYeonNO.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblYeonNO.BackgroundStyle.BorderRightWidth = 1
        Me.lblYeonNO.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblYeonNO.BackgroundStyle.BorderTopWidth = 1
        Me.lblYeonNO.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblYeonNO.Location = New System.Drawing.Point(435, 184)
        Me.lblYeonNO.Name = "lblYeonNO"
        Me.lblYeonNO.Size = New System.Drawing.Size(91, 21)
        Me.lblYeonNO.TabIndex = 128
        '
        'lblDamdangJa
        '
        Me.lblDamdangJa.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblDamdangJa.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangJa.BackgroundStyle.BorderBottomWidth = 1
        Me.lblDamdangJa.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarCaptionBackground
        Me.lblDamdangJa.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangJa.BackgroundStyle.BorderLeftWidth = 1
        Me.lblDamdangJa.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangJa.BackgroundStyle.BorderRightWidth = 1
        Me.lblDamdangJa.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangJa.BackgroundStyle.BorderTopWidth = 1
        Me.lblDamdangJa.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblDamdangJa.Location = New System.Drawing.Point(435, 107)
        Me.lblDamdangJa.Name = "lblDamdangJa"
        Me.lblDamdangJa.Size = New System.Drawing.Size(155, 21)
        Me.lblDamdangJa.TabIndex = 124
        '
        'lblDamdangBuseo
        '
        Me.lblDamdangBuseo.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblDamdangBuseo.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangBuseo.BackgroundStyle.BorderBottomWidth = 1
        Me.lblDamdangBuseo.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarCaptionBackground
        Me.lblDamdangBuseo.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangBuseo.BackgroundStyle.BorderLeftWidth = 1
        Me.lblDamdangBuseo.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangBuseo.BackgroundStyle.BorderRightWidth = 1
        Me.lblDamdangBuseo.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblDamdangBuseo.BackgroundStyle.BorderTopWidth = 1
        Me.lblDamdangBuseo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblDamdangBuseo.Location = New System.Drawing.Point(843, 82)
        Me.lblDamdangBuseo.Name = "lblDamdangBuseo"
        Me.lblDamdangBuseo.Size = New System.Drawing.Size(236, 21)
        Me.lblDamdangBuseo.TabIndex = 122
        '
        'lblChilyun
        '
        Me.lblChilyun.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblChilyun.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChilyun.BackgroundStyle.BorderBottomWidth = 1
        Me.lblChilyun.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarCaptionBackground
        Me.lblChilyun.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChilyun.BackgroundStyle.BorderLeftWidth = 1
        Me.lblChilyun.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChilyun.BackgroundStyle.BorderRightWidth = 1
        Me.lblChilyun.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChilyun.BackgroundStyle.BorderTopWidth = 1
        Me.lblChilyun.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblChilyun.Location = New System.Drawing.Point(435, 57)
        Me.lblChilyun.Name = "lblChilyun"
        Me.lblChilyun.Size = New System.Drawing.Size(37, 21)
        Me.lblChilyun.TabIndex = 120
        '
        'lblJupsuNO
        '
        Me.lblJupsuNO.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblJupsuNO.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJupsuNO.BackgroundStyle.BorderBottomWidth = 1
        Me.lblJupsuNO.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarCaptionBackground
        Me.lblJupsuNO.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJupsuNO.BackgroundStyle.BorderLeftWidth = 1
        Me.lblJupsuNO.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJupsuNO.BackgroundStyle.BorderRightWidth = 1
        Me.lblJupsuNO.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJupsuNO.BackgroundStyle.BorderTopWidth = 1
        Me.lblJupsuNO.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblJupsuNO.Location = New System.Drawing.Point(995, 31)
        Me.lblJupsuNO.Name = "lblJupsuNO"
        Me.lblJupsuNO.Size = New System.Drawing.Size(84, 21)
        Me.lblJupsuNO.TabIndex = 118
        '
        'lblJChasu
        '
        Me.lblJChasu.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblJChasu.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJChasu.BackgroundStyle.BorderBottomWidth = 1
        Me.lblJChasu.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarCaptionBackground
        Me.lblJChasu.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJChasu.BackgroundStyle.BorderLeftWidth = 1
        Me.lblJChasu.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJChasu.BackgroundStyle.BorderRightWidth = 1
        Me.lblJChasu.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblJChasu.BackgroundStyle.BorderTopWidth = 1
        Me.lblJChasu.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblJChasu.Location = New System.Drawing.Point(843, 31)
        Me.lblJChasu.Name = "lblJChasu"
        Me.lblJChasu.Size = New System.Drawing.Size(67, 21)
        Me.lblJChasu.TabIndex = 117
        '
        'lblTYmd
        '
        Me.lblTYmd.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblTYmd.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblTYmd.BackgroundStyle.BorderBottomWidth = 1
        Me.lblTYmd.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarCaptionBackground
        Me.lblTYmd.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblTYmd.BackgroundStyle.BorderLeftWidth = 1
        Me.lblTYmd.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblTYmd.BackgroundStyle.BorderRightWidth = 1
        Me.lblTYmd.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblTYmd.BackgroundStyle.BorderTopWidth = 1
        Me.lblTYmd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblTYmd.Location = New System.Drawing.Point(666, 31)
        Me.lblTYmd.Name = "lblTYmd"
        Me.lblTYmd.Size = New System.Drawing.Size(79, 21)
        Me.lblTYmd.TabIndex = 116
        '
        'lblChasu
        '
        Me.lblChasu.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblChasu.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChasu.BackgroundStyle.BorderBottomWidth = 1
        Me.lblChasu.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarCaptionBackground
        Me.lblChasu.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChasu.BackgroundStyle.BorderLeftWidth = 1
        Me.lblChasu.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChasu.BackgroundStyle.BorderRightWidth = 1
        Me.lblChasu.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblChasu.BackgroundStyle.BorderTopWidth = 1
        Me.lblChasu.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblChasu.Location = New System.Drawing.Point(553, 31)
        Me.lblChasu.Name = "lblChasu"
        Me.lblChasu.Size = New System.Drawing.Size(37, 21)
        Me.lblChasu.TabIndex = 115
        '
        'lblSaup
        '
        Me.lblSaup.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblSaup.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSaup.BackgroundStyle.BorderBottomWidth = 1
        Me.lblSaup.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarCaptionBackground
        Me.lblSaup.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSaup.BackgroundStyle.BorderLeftWidth = 1
        Me.lblSaup.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSaup.BackgroundStyle.BorderRightWidth = 1
        Me.lblSaup.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSaup.BackgroundStyle.BorderTopWidth = 1
        Me.lblSaup.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSaup.Location = New System.Drawing.Point(435, 31)
        Me.lblSaup.Name = "lblSaup"
        Me.lblSaup.Size = New System.Drawing.Size(37, 21)
        Me.lblSaup.TabIndex = 114
        '
        'lblYoyangName
        '
        Me.lblYoyangName.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblYoyangName.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblYoyangName.BackgroundStyle.BorderBottomWidth = 1
        Me.lblYoyangName.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarCaptionBackground
        Me.lblYoyangName.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblYoyangName.BackgroundStyle.BorderLeftWidth = 1
        Me.lblYoyangName.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblYoyangName.BackgroundStyle.BorderRightWidth = 1
        Me.lblYoyangName.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblYoyangName.BackgroundStyle.BorderTopWidth = 1
        Me.lblYoyangName.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblYoyangName.Location = New System.Drawing.Point(843, 6)
        Me.lblYoyangName.Name = "lblYoyangName"
        Me.lblYoyangName.Size = New System.Drawing.Size(236, 21)
        Me.lblYoyangName.TabIndex = 111
        '
        'lblYoyangKiho
        '
        Me.lblYoyangKiho.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblYoyangKiho.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblYoyangKiho.BackgroundStyle.BorderBottomWidth = 1
        Me.lblYoyangKiho.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarCaptionBackground
        Me.lblYoyangKiho.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblYoyangKiho.BackgroundStyle.BorderLeftWidth = 1
        Me.lblYoyangKiho.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblYoyangKiho.BackgroundStyle.BorderRightWidth = 1
        Me.lblYoyangKiho.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblYoyangKiho.BackgroundStyle.BorderTopWidth = 1
        Me.lblYoyangKiho.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblYoyangKiho.Location = New System.Drawing.Point(666, 6)
        Me.lblYoyangKiho.Name = "lblYoyangKiho"
        Me.lblYoyangKiho.Size = New System.Drawing.Size(79, 21)
        Me.lblYoyangKiho.TabIndex = 110
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblVersion.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblVersion.BackgroundStyle.BorderBottomWidth = 1
        Me.lblVersion.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarCaptionBackground
        Me.lblVersion.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblVersion.BackgroundStyle.BorderLeftWidth = 1
        Me.lblVersion.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblVersion.BackgroundStyle.BorderRightWidth = 1
        Me.lblVersion.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblVersion.BackgroundStyle.BorderTopWidth = 1
        Me.lblVersion.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblVersion.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.Blue
        Me.lblVersion.Location = New System.Drawing.Point(553, 6)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(37, 21)
        Me.lblVersion.TabIndex = 109
        '
        'lblSeosik
        '
        Me.lblSeosik.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.lblSeosik.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSeosik.BackgroundStyle.BorderBottomWidth = 1
        Me.lblSeosik.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarCaptionBackground
        Me.lblSeosik.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSeosik.BackgroundStyle.BorderLeftWidth = 1
        Me.lblSeosik.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSeosik.BackgroundStyle.BorderRightWidth = 1
        Me.lblSeosik.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lblSeosik.BackgroundStyle.BorderTopWidth = 1
        Me.lblSeosik.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblSeosik.Location = New System.Drawing.Point(435, 6)
        Me.lblSeosik.Name = "lblSeosik"
        Me.lblSeosik.Size = New System.Drawing.Size(37, 21)
        Me.lblSeosik.TabIndex = 108
        '
        'LabelX26
        '
        Me.LabelX26.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX26.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX26.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX26.Location = New System.Drawing.Point(360, 250)
        Me.LabelX26.Name = "LabelX26"
        Me.LabelX26.Size = New System.Drawing.Size(74, 19)
        Me.LabelX26.Symbol = ChrW(&HF0DA)
        Me.LabelX26.SymbolSize = 10.0!
        Me.LabelX26.TabIndex = 99
        Me.LabelX26.Text = "참조란"
        Me.LabelX26.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX25
        '
        Me.LabelX25.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX25.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX25.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX25.ForeColor = System.Drawing.Color.Blue
        Me.LabelX25.Location = New System.Drawing.Point(760, 186)
        Me.LabelX25.Name = "LabelX25"
        Me.LabelX25.Size = New System.Drawing.Size(165, 19)
        Me.LabelX25.Symbol = ChrW(&HF0DA)
        Me.LabelX25.SymbolSize = 10.0!
        Me.LabelX25.TabIndex = 98
        Me.LabelX25.Text = "정산심사결정차액 합계"
        Me.LabelX25.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX22
        '
        Me.LabelX22.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX22.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX22.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX22.Location = New System.Drawing.Point(360, 211)
        Me.LabelX22.Name = "LabelX22"
        Me.LabelX22.Size = New System.Drawing.Size(74, 19)
        Me.LabelX22.Symbol = ChrW(&HF0DA)
        Me.LabelX22.SymbolSize = 10.0!
        Me.LabelX22.TabIndex = 94
        Me.LabelX22.Text = "관련근거"
        Me.LabelX22.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtChamgo
        '
        Me.txtChamgo.BackColorRichTextBox = System.Drawing.Color.White
        '
        '
        '
        Me.txtChamgo.BackgroundStyle.Class = "RichTextBoxBorder"
        Me.txtChamgo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtChamgo.ForeColor = System.Drawing.Color.Blue
        Me.txtChamgo.Location = New System.Drawing.Point(435, 132)
        Me.txtChamgo.Name = "txtChamgo"
        Me.txtChamgo.ReadOnly = True
        Me.txtChamgo.Rtf = resources.GetString("txtChamgo.Rtf")
        Me.txtChamgo.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.txtChamgo.Size = New System.Drawing.Size(644, 37)
        Me.txtChamgo.TabIndex = 90
        '
        'LabelX20
        '
        Me.LabelX20.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX20.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX20.Location = New System.Drawing.Point(360, 186)
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Size = New System.Drawing.Size(74, 19)
        Me.LabelX20.Symbol = ChrW(&HF0DA)
        Me.LabelX20.SymbolSize = 10.0!
        Me.LabelX20.TabIndex = 85
        Me.LabelX20.Text = "연번호"
        Me.LabelX20.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX19
        '
        Me.LabelX19.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX19.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX19.Location = New System.Drawing.Point(591, 107)
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Size = New System.Drawing.Size(74, 19)
        Me.LabelX19.Symbol = ChrW(&HF0DA)
        Me.LabelX19.SymbolSize = 10.0!
        Me.LabelX19.TabIndex = 84
        Me.LabelX19.Text = "전화번호"
        Me.LabelX19.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX18
        '
        Me.LabelX18.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX18.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX18.Location = New System.Drawing.Point(360, 107)
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Size = New System.Drawing.Size(74, 19)
        Me.LabelX18.Symbol = ChrW(&HF0DA)
        Me.LabelX18.SymbolSize = 10.0!
        Me.LabelX18.TabIndex = 83
        Me.LabelX18.Text = "담당자"
        Me.LabelX18.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX17
        '
        Me.LabelX17.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX17.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX17.Location = New System.Drawing.Point(360, 82)
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.Size = New System.Drawing.Size(74, 19)
        Me.LabelX17.Symbol = ChrW(&HF0DA)
        Me.LabelX17.SymbolSize = 10.0!
        Me.LabelX17.TabIndex = 82
        Me.LabelX17.Text = "문서번호"
        Me.LabelX17.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX16
        '
        Me.LabelX16.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX16.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX16.Location = New System.Drawing.Point(744, 82)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(101, 19)
        Me.LabelX16.Symbol = ChrW(&HF0DA)
        Me.LabelX16.SymbolSize = 10.0!
        Me.LabelX16.TabIndex = 81
        Me.LabelX16.Text = "담당부서"
        Me.LabelX16.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'Line1
        '
        Me.Line1.Location = New System.Drawing.Point(358, 175)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(727, 5)
        Me.Line1.TabIndex = 66
        Me.Line1.Text = "Line1"
        Me.Line1.Thickness = 2
        '
        'LabelX14
        '
        Me.LabelX14.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX14.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX14.Location = New System.Drawing.Point(591, 57)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(74, 19)
        Me.LabelX14.Symbol = ChrW(&HF0DA)
        Me.LabelX14.SymbolSize = 10.0!
        Me.LabelX14.TabIndex = 65
        Me.LabelX14.Text = "완료일자"
        Me.LabelX14.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX15
        '
        Me.LabelX15.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX15.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX15.Location = New System.Drawing.Point(360, 57)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(74, 19)
        Me.LabelX15.Symbol = ChrW(&HF0DA)
        Me.LabelX15.SymbolSize = 10.0!
        Me.LabelX15.TabIndex = 64
        Me.LabelX15.Text = "청일련"
        Me.LabelX15.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX8
        '
        Me.LabelX8.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX8.Location = New System.Drawing.Point(916, 32)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(74, 19)
        Me.LabelX8.Symbol = ChrW(&HF0DA)
        Me.LabelX8.SymbolSize = 10.0!
        Me.LabelX8.TabIndex = 62
        Me.LabelX8.Text = "접수번호"
        Me.LabelX8.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX9
        '
        Me.LabelX9.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX9.Location = New System.Drawing.Point(744, 33)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(101, 19)
        Me.LabelX9.Symbol = ChrW(&HF0DA)
        Me.LabelX9.SymbolSize = 10.0!
        Me.LabelX9.TabIndex = 61
        Me.LabelX9.Text = "정산심사차수"
        Me.LabelX9.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX11
        '
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX11.Location = New System.Drawing.Point(591, 33)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(74, 19)
        Me.LabelX11.Symbol = ChrW(&HF0DA)
        Me.LabelX11.SymbolSize = 10.0!
        Me.LabelX11.TabIndex = 60
        Me.LabelX11.Text = "통보일자"
        Me.LabelX11.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX12
        '
        Me.LabelX12.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX12.Location = New System.Drawing.Point(474, 31)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(78, 19)
        Me.LabelX12.Symbol = ChrW(&HF0DA)
        Me.LabelX12.SymbolSize = 10.0!
        Me.LabelX12.TabIndex = 59
        Me.LabelX12.Text = "청구차수"
        Me.LabelX12.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX13
        '
        Me.LabelX13.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX13.Location = New System.Drawing.Point(360, 31)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(74, 19)
        Me.LabelX13.Symbol = ChrW(&HF0DA)
        Me.LabelX13.SymbolSize = 10.0!
        Me.LabelX13.TabIndex = 58
        Me.LabelX13.Text = "사업자"
        Me.LabelX13.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX3.Location = New System.Drawing.Point(744, 8)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(101, 19)
        Me.LabelX3.Symbol = ChrW(&HF0DA)
        Me.LabelX3.SymbolSize = 10.0!
        Me.LabelX3.TabIndex = 55
        Me.LabelX3.Text = "요양기관명칭"
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX2.Location = New System.Drawing.Point(591, 8)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(74, 19)
        Me.LabelX2.Symbol = ChrW(&HF0DA)
        Me.LabelX2.SymbolSize = 10.0!
        Me.LabelX2.TabIndex = 54
        Me.LabelX2.Text = "요양기호"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX1.Location = New System.Drawing.Point(474, 6)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(78, 18)
        Me.LabelX1.Symbol = ChrW(&HF0DA)
        Me.LabelX1.SymbolSize = 10.0!
        Me.LabelX1.TabIndex = 53
        Me.LabelX1.Text = "VERSION"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.LabelX5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelX5.Location = New System.Drawing.Point(360, 6)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(74, 19)
        Me.LabelX5.Symbol = ChrW(&HF0DA)
        Me.LabelX5.SymbolSize = 10.0!
        Me.LabelX5.TabIndex = 52
        Me.LabelX5.Text = "서식번호"
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'sprJungsanList
        '
        Me.sprJungsanList.AccessibleDescription = "sprJungsanList, Sheet1, Row 0, Column 0, "
        Me.sprJungsanList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprJungsanList.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprJungsanList.Font = New System.Drawing.Font("돋움", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprJungsanList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprJungsanList.HorizontalScrollBar.Name = ""
        Me.sprJungsanList.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer1
        Me.sprJungsanList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprJungsanList.Location = New System.Drawing.Point(3, 3)
        Me.sprJungsanList.Name = "sprJungsanList"
        Me.sprJungsanList.RetainSelectionBlock = False
        Me.sprJungsanList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprJungsanList_Sheet1})
        Me.sprJungsanList.Size = New System.Drawing.Size(355, 315)
        Me.sprJungsanList.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprJungsanList.TabIndex = 0
        '
        'sprJungsanList_Sheet1
        '
        Me.sprJungsanList_Sheet1.Reset()
        Me.sprJungsanList_Sheet1.SheetName = "Sheet1"
        '그리드를 초기화 합니다.  이를 이용하여 그리드를 다시 설정할 수 있습니다.
        Me.sprJungsanList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprJungsanList_Sheet1.ColumnCount = 5
        Me.sprJungsanList_Sheet1.RowCount = 1
        Me.sprJungsanList_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprJungsanList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsanList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprJungsanList_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprJungsanList_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsanList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsanList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprJungsanList_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJungsanList_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsanList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "통보일자"
        Me.sprJungsanList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "접수번호"
        Me.sprJungsanList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "청일련"
        Me.sprJungsanList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "정산연번"
        Me.sprJungsanList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "정산심사차수"
        Me.sprJungsanList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsanList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprJungsanList_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprJungsanList_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsanList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsanList_Sheet1.Columns.Get(0).Label = "통보일자"
        Me.sprJungsanList_Sheet1.Columns.Get(0).Locked = True
        Me.sprJungsanList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJungsanList_Sheet1.Columns.Get(0).Width = 65.0!
        Me.sprJungsanList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsanList_Sheet1.Columns.Get(1).Label = "접수번호"
        Me.sprJungsanList_Sheet1.Columns.Get(1).Locked = True
        Me.sprJungsanList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJungsanList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsanList_Sheet1.Columns.Get(2).Label = "청일련"
        Me.sprJungsanList_Sheet1.Columns.Get(2).Locked = True
        Me.sprJungsanList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJungsanList_Sheet1.Columns.Get(2).Width = 40.0!
        Me.sprJungsanList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprJungsanList_Sheet1.Columns.Get(3).Label = "정산연번"
        Me.sprJungsanList_Sheet1.Columns.Get(3).Locked = True
        Me.sprJungsanList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJungsanList_Sheet1.Columns.Get(3).Width = 70.0!
        Me.sprJungsanList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprJungsanList_Sheet1.Columns.Get(4).Label = "정산심사차수"
        Me.sprJungsanList_Sheet1.Columns.Get(4).Locked = True
        Me.sprJungsanList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprJungsanList_Sheet1.Columns.Get(4).Width = 79.0!
        Me.sprJungsanList_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.DefaultStyle.Locked = False
        Me.sprJungsanList_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprJungsanList_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsanList_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprJungsanList_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprJungsanList_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsanList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsanList_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprJungsanList_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprJungsanList_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsanList_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprJungsanList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.sprJungsanList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprJungsanList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsanList_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprJungsanList_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprJungsanList_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsanList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprJungsanList_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprJungsanList_Sheet1.SheetCornerStyle.Locked = False
        Me.sprJungsanList_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprJungsanList_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprJungsanList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'spr
        '
        Me.spr.AccessibleDescription = "spr, 정산내역, Row 0, Column 0, "
        Me.spr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spr.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.spr.Font = New System.Drawing.Font("돋움", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.spr.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.spr.HorizontalScrollBar.Name = ""
        Me.spr.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer2
        Me.spr.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spr.Location = New System.Drawing.Point(0, 354)
        Me.spr.Name = "spr"
        Me.spr.RetainSelectionBlock = False
        Me.spr.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_원외처방내역})
        Me.spr.Size = New System.Drawing.Size(1084, 407)
        Me.spr.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.spr.TabIndex = 37
        Me.spr.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        '
        'spr_원외처방내역
        '
        Me.spr_원외처방내역.Reset()
        Me.spr_원외처방내역.SheetName = "정산내역"
        '그리드를 초기화 합니다.  이를 이용하여 그리드를 다시 설정할 수 있습니다.
        Me.spr_원외처방내역.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_원외처방내역.ColumnCount = 10
        Me.spr_원외처방내역.ColumnHeader.RowCount = 2
        Me.spr_원외처방내역.RowCount = 1
        Me.spr_원외처방내역.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.spr_원외처방내역.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_원외처방내역.ColumnFooter.DefaultStyle.Locked = False
        Me.spr_원외처방내역.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.spr_원외처방내역.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_원외처방내역.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_원외처방내역.ColumnFooterSheetCornerStyle.Locked = False
        Me.spr_원외처방내역.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.spr_원외처방내역.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(0, 0).Value = "명일련"
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(0, 1).Value = "수진자명"
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(0, 2).ColumnSpan = 7
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(0, 2).Value = "정산심사"
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(0, 9).RowSpan = 2
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(0, 9).Value = "결정내용"
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(1, 2).Value = "결정차액"
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(1, 3).Value = "지원금"
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(1, 4).Value = "상한액초과"
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(1, 5).Value = "장애인의료"
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(1, 6).Value = "결정 I항"
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(1, 7).Value = "결정 II항"
        Me.spr_원외처방내역.ColumnHeader.Cells.Get(1, 8).Value = "결정액(원외)"
        Me.spr_원외처방내역.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_원외처방내역.ColumnHeader.DefaultStyle.Locked = False
        Me.spr_원외처방내역.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.spr_원외처방내역.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_원외처방내역.ColumnHeader.Rows.Get(0).Height = 18.0!
        Me.spr_원외처방내역.ColumnHeader.Rows.Get(1).Height = 18.0!
        Me.spr_원외처방내역.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_원외처방내역.Columns.Get(0).Locked = True
        Me.spr_원외처방내역.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.spr_원외처방내역.Columns.Get(0).Width = 80.0!
        Me.spr_원외처방내역.Columns.Get(1).Border = ComplexBorder1
        Me.spr_원외처방내역.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_원외처방내역.Columns.Get(1).Locked = True
        Me.spr_원외처방내역.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.spr_원외처방내역.Columns.Get(1).Width = 80.0!
        Me.spr_원외처방내역.Columns.Get(2).ForeColor = System.Drawing.Color.Blue
        Me.spr_원외처방내역.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_원외처방내역.Columns.Get(2).Label = "결정차액"
        Me.spr_원외처방내역.Columns.Get(2).Locked = True
        Me.spr_원외처방내역.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.spr_원외처방내역.Columns.Get(2).Width = 77.0!
        Me.spr_원외처방내역.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_원외처방내역.Columns.Get(3).Label = "지원금"
        Me.spr_원외처방내역.Columns.Get(3).Locked = True
        Me.spr_원외처방내역.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.spr_원외처방내역.Columns.Get(3).Width = 77.0!
        Me.spr_원외처방내역.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_원외처방내역.Columns.Get(4).Label = "상한액초과"
        Me.spr_원외처방내역.Columns.Get(4).Locked = True
        Me.spr_원외처방내역.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.spr_원외처방내역.Columns.Get(4).Width = 77.0!
        Me.spr_원외처방내역.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_원외처방내역.Columns.Get(5).Label = "장애인의료"
        Me.spr_원외처방내역.Columns.Get(5).Locked = True
        Me.spr_원외처방내역.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.spr_원외처방내역.Columns.Get(5).Width = 77.0!
        Me.spr_원외처방내역.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_원외처방내역.Columns.Get(6).Label = "결정 I항"
        Me.spr_원외처방내역.Columns.Get(6).Locked = True
        Me.spr_원외처방내역.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.spr_원외처방내역.Columns.Get(6).Width = 77.0!
        Me.spr_원외처방내역.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_원외처방내역.Columns.Get(7).Label = "결정 II항"
        Me.spr_원외처방내역.Columns.Get(7).Locked = True
        Me.spr_원외처방내역.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.spr_원외처방내역.Columns.Get(7).Width = 77.0!
        Me.spr_원외처방내역.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_원외처방내역.Columns.Get(8).Label = "결정액(원외)"
        Me.spr_원외처방내역.Columns.Get(8).Locked = True
        Me.spr_원외처방내역.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.spr_원외처방내역.Columns.Get(8).Width = 77.0!
        GeneralCellType1.Multiline = True
        GeneralCellType1.WordWrap = True
        Me.spr_원외처방내역.Columns.Get(9).CellType = GeneralCellType1
        Me.spr_원외처방내역.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_원외처방내역.Columns.Get(9).Locked = True
        Me.spr_원외처방내역.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.spr_원외처방내역.Columns.Get(9).Width = 330.0!
        Me.spr_원외처방내역.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.DefaultStyle.Locked = False
        Me.spr_원외처방내역.DefaultStyle.Parent = "DataAreaDefault"
        Me.spr_원외처방내역.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_원외처방내역.FilterBar.DefaultStyle.Locked = False
        Me.spr_원외처방내역.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.spr_원외처방내역.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_원외처방내역.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_원외처방내역.FilterBarHeaderStyle.Locked = False
        Me.spr_원외처방내역.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.spr_원외처방내역.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_원외처방내역.GrayAreaBackColor = System.Drawing.Color.White
        Me.spr_원외처방내역.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_원외처방내역.RowHeader.Columns.Default.Resizable = False
        Me.spr_원외처방내역.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_원외처방내역.RowHeader.DefaultStyle.Locked = False
        Me.spr_원외처방내역.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.spr_원외처방내역.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_원외처방내역.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_원외처방내역.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_원외처방내역.SheetCornerStyle.Locked = False
        Me.spr_원외처방내역.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.spr_원외처방내역.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_원외처방내역.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmEDIDecisionReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 761)
        Me.Controls.Add(Me.spr)
        Me.Controls.Add(Me.PanelEx1)
        Me.Controls.Add(Me.PanelEx2)
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEDIDecisionReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "요양(의료)급여비용 결정서"
        Me.PanelEx2.ResumeLayout(False)
        Me.PanelEx2.PerformLayout()
        CType(Me.dtpYm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx1.ResumeLayout(False)
        CType(Me.sprJungsanList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprJungsanList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_원외처방내역, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents dtpYm As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX23 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents txtBigo As DevComponents.DotNetBar.Controls.RichTextBoxEx
    Friend WithEvents lblKumak As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblJiwoncode As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblBojongGubun As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblChungguNO As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX37 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblDamdangTel As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX35 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblDocuNumber As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblSimsaChasu As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX29 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX28 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblYeonNO As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblDamdangJa As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblDamdangBuseo As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblEymd As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblChilyun As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblJupsuNO As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblJChasu As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblTYmd As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblChasu As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblSaup As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblYoyangName As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblYoyangKiho As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblVersion As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblSeosik As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX26 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX25 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX22 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtChamgo As DevComponents.DotNetBar.Controls.RichTextBoxEx
    Friend WithEvents LabelX20 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX19 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX18 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Line1 As DevComponents.DotNetBar.Controls.Line
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprJungsanList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprJungsanList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents txtReason As DevComponents.DotNetBar.Controls.RichTextBoxEx
    Friend WithEvents spr As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_원외처방내역 As FarPoint.Win.Spread.SheetView
End Class
