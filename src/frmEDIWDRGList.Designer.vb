<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmEDIWDRGList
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
    Me.components = New System.ComponentModel.Container()
    Dim EnhancedFocusIndicatorRenderer1 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
    Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEDIWDRGList))
    Me.pnlTitle = New DevComponents.DotNetBar.PanelEx()
    Me.lblChasu = New DevComponents.DotNetBar.LabelX()
    Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
    Me.lblYm = New DevComponents.DotNetBar.LabelX()
    Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
    Me.lblSaup = New DevComponents.DotNetBar.LabelX()
    Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
    Me.pnlSButton = New System.Windows.Forms.Panel()
    Me.cmdExit = New DevComponents.DotNetBar.ButtonX()
    Me.cmdSearch = New DevComponents.DotNetBar.ButtonX()
    Me.cmdPrinter = New DevComponents.DotNetBar.ButtonX()
    Me.cmdPrint = New DevComponents.DotNetBar.ButtonX()
    Me.cmdExcel = New DevComponents.DotNetBar.ButtonX()
    Me.sprList = New FarPoint.Win.Spread.FpSpread()
    Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
    Me.cBar = New DevComponents.DotNetBar.Controls.CircularProgress()
    Me.pnlTitle.SuspendLayout()
    Me.pnlSButton.SuspendLayout()
    CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'pnlTitle
    '
    Me.pnlTitle.CanvasColor = System.Drawing.SystemColors.Control
    Me.pnlTitle.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.pnlTitle.Controls.Add(Me.lblChasu)
    Me.pnlTitle.Controls.Add(Me.LabelX6)
    Me.pnlTitle.Controls.Add(Me.lblYm)
    Me.pnlTitle.Controls.Add(Me.LabelX3)
    Me.pnlTitle.Controls.Add(Me.lblSaup)
    Me.pnlTitle.Controls.Add(Me.LabelX5)
    Me.pnlTitle.Controls.Add(Me.pnlSButton)
    Me.pnlTitle.DisabledBackColor = System.Drawing.Color.Empty
    Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
    Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
    Me.pnlTitle.Name = "pnlTitle"
    Me.pnlTitle.Size = New System.Drawing.Size(1021, 31)
    Me.pnlTitle.Style.Alignment = System.Drawing.StringAlignment.Center
    Me.pnlTitle.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
    Me.pnlTitle.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
    Me.pnlTitle.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
    Me.pnlTitle.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
    Me.pnlTitle.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
    Me.pnlTitle.Style.GradientAngle = 90
    Me.pnlTitle.TabIndex = 70
    '
    'lblChasu
    '
    Me.lblChasu.BackColor = System.Drawing.Color.Transparent
    '
    '
    '
    Me.lblChasu.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.lblChasu.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
    Me.lblChasu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
    Me.lblChasu.Location = New System.Drawing.Point(495, 6)
    Me.lblChasu.Name = "lblChasu"
    Me.lblChasu.Size = New System.Drawing.Size(80, 19)
    Me.lblChasu.SymbolSize = 10.0!
    Me.lblChasu.TabIndex = 36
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
    Me.LabelX6.Location = New System.Drawing.Point(408, 6)
    Me.LabelX6.Name = "LabelX6"
    Me.LabelX6.Size = New System.Drawing.Size(89, 19)
    Me.LabelX6.Symbol = ChrW(&HF0DA)
    Me.LabelX6.SymbolSize = 10.0!
    Me.LabelX6.TabIndex = 35
    Me.LabelX6.Text = "청구차수:"
    '
    'lblYm
    '
    Me.lblYm.BackColor = System.Drawing.Color.Transparent
    '
    '
    '
    Me.lblYm.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.lblYm.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
    Me.lblYm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
    Me.lblYm.Location = New System.Drawing.Point(291, 6)
    Me.lblYm.Name = "lblYm"
    Me.lblYm.Size = New System.Drawing.Size(80, 19)
    Me.lblYm.SymbolSize = 10.0!
    Me.lblYm.TabIndex = 34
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
    Me.LabelX3.Location = New System.Drawing.Point(204, 6)
    Me.LabelX3.Name = "LabelX3"
    Me.LabelX3.Size = New System.Drawing.Size(89, 19)
    Me.LabelX3.Symbol = ChrW(&HF0DA)
    Me.LabelX3.SymbolSize = 10.0!
    Me.LabelX3.TabIndex = 33
    Me.LabelX3.Text = "청구년월:"
    '
    'lblSaup
    '
    Me.lblSaup.BackColor = System.Drawing.Color.Transparent
    '
    '
    '
    Me.lblSaup.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.lblSaup.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
    Me.lblSaup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
    Me.lblSaup.Location = New System.Drawing.Point(87, 6)
    Me.lblSaup.Name = "lblSaup"
    Me.lblSaup.Size = New System.Drawing.Size(80, 19)
    Me.lblSaup.SymbolSize = 10.0!
    Me.lblSaup.TabIndex = 32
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
    Me.LabelX5.Location = New System.Drawing.Point(12, 6)
    Me.LabelX5.Name = "LabelX5"
    Me.LabelX5.Size = New System.Drawing.Size(80, 19)
    Me.LabelX5.Symbol = ChrW(&HF0DA)
    Me.LabelX5.SymbolSize = 10.0!
    Me.LabelX5.TabIndex = 31
    Me.LabelX5.Text = "사업자 :"
    '
    'pnlSButton
    '
    Me.pnlSButton.Controls.Add(Me.cmdExit)
    Me.pnlSButton.Controls.Add(Me.cmdSearch)
    Me.pnlSButton.Controls.Add(Me.cmdPrinter)
    Me.pnlSButton.Controls.Add(Me.cmdPrint)
    Me.pnlSButton.Controls.Add(Me.cmdExcel)
    Me.pnlSButton.Dock = System.Windows.Forms.DockStyle.Right
    Me.pnlSButton.Location = New System.Drawing.Point(721, 0)
    Me.pnlSButton.Name = "pnlSButton"
    Me.pnlSButton.Size = New System.Drawing.Size(300, 31)
    Me.pnlSButton.TabIndex = 5
    Me.pnlSButton.Visible = False
    '
    'cmdExit
    '
    Me.cmdExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.cmdExit.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
    Me.cmdExit.Font = New System.Drawing.Font("돋움", 9.75!)
    Me.cmdExit.Location = New System.Drawing.Point(235, 3)
    Me.cmdExit.Name = "cmdExit"
    Me.cmdExit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
    Me.cmdExit.Size = New System.Drawing.Size(58, 24)
    Me.cmdExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.cmdExit.Symbol = ChrW(&HF011)
    Me.cmdExit.SymbolColor = System.Drawing.Color.DarkRed
    Me.cmdExit.SymbolSize = 12.0!
    Me.cmdExit.TabIndex = 210
    Me.cmdExit.Text = "종료"
    Me.cmdExit.Visible = False
    '
    'cmdSearch
    '
    Me.cmdSearch.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.cmdSearch.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
    Me.cmdSearch.Font = New System.Drawing.Font("돋움", 9.75!)
    Me.cmdSearch.Location = New System.Drawing.Point(3, 3)
    Me.cmdSearch.Name = "cmdSearch"
    Me.cmdSearch.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
    Me.cmdSearch.Size = New System.Drawing.Size(58, 24)
    Me.cmdSearch.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.cmdSearch.Symbol = ChrW(&HF002)
    Me.cmdSearch.SymbolSize = 12.0!
    Me.cmdSearch.TabIndex = 206
    Me.cmdSearch.Tag = "0"
    Me.cmdSearch.Text = "조회"
    '
    'cmdPrinter
    '
    Me.cmdPrinter.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.cmdPrinter.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
    Me.cmdPrinter.Font = New System.Drawing.Font("돋움", 9.75!)
    Me.cmdPrinter.Location = New System.Drawing.Point(177, 3)
    Me.cmdPrinter.Name = "cmdPrinter"
    Me.cmdPrinter.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
    Me.cmdPrinter.Size = New System.Drawing.Size(58, 24)
    Me.cmdPrinter.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.cmdPrinter.Symbol = ChrW(&HF013)
    Me.cmdPrinter.SymbolSize = 12.0!
    Me.cmdPrinter.TabIndex = 209
    Me.cmdPrinter.Tag = "3"
    Me.cmdPrinter.Text = "설정"
    '
    'cmdPrint
    '
    Me.cmdPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.cmdPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
    Me.cmdPrint.Font = New System.Drawing.Font("돋움", 9.75!)
    Me.cmdPrint.Location = New System.Drawing.Point(61, 3)
    Me.cmdPrint.Name = "cmdPrint"
    Me.cmdPrint.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
    Me.cmdPrint.Size = New System.Drawing.Size(58, 24)
    Me.cmdPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.cmdPrint.Symbol = ChrW(&HF02F)
    Me.cmdPrint.SymbolSize = 12.0!
    Me.cmdPrint.TabIndex = 207
    Me.cmdPrint.Tag = "1"
    Me.cmdPrint.Text = "출력"
    '
    'cmdExcel
    '
    Me.cmdExcel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.cmdExcel.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
    Me.cmdExcel.Font = New System.Drawing.Font("돋움", 9.75!)
    Me.cmdExcel.Location = New System.Drawing.Point(119, 3)
    Me.cmdExcel.Name = "cmdExcel"
    Me.cmdExcel.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
    Me.cmdExcel.Size = New System.Drawing.Size(58, 24)
    Me.cmdExcel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.cmdExcel.Symbol = ChrW(&HF022)
    Me.cmdExcel.SymbolSize = 12.0!
    Me.cmdExcel.TabIndex = 208
    Me.cmdExcel.Tag = "2"
    Me.cmdExcel.Text = "엑셀"
    '
    'sprList
    '
    Me.sprList.AccessibleDescription = "sprList, Sheet1, Row 0, Column 0, "
    Me.sprList.Dock = System.Windows.Forms.DockStyle.Fill
    Me.sprList.FocusRenderer = EnhancedFocusIndicatorRenderer1
    Me.sprList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
    Me.sprList.HorizontalScrollBar.Name = ""
    Me.sprList.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer1
    Me.sprList.Location = New System.Drawing.Point(0, 31)
    Me.sprList.Name = "sprList"
    Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1})
    Me.sprList.Size = New System.Drawing.Size(1021, 483)
    Me.sprList.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
    Me.sprList.TabIndex = 71
    '
    'sprList_Sheet1
    '
    Me.sprList_Sheet1.Reset()
    Me.sprList_Sheet1.SheetName = "Sheet1"
    '  Formulas and custom names must be loaded with R1C1 reference style
    Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
    Me.sprList_Sheet1.ColumnCount = 29
    Me.sprList_Sheet1.ColumnHeader.RowCount = 2
    Me.sprList_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
    Me.sprList_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[On]
    Me.sprList_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
    Me.sprList_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
    Me.sprList_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
    Me.sprList_Sheet1.ColumnFooter.DefaultStyle.Locked = False
    Me.sprList_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
    Me.sprList_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
    Me.sprList_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[On]
    Me.sprList_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[On]
    Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
    Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
    Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
    Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
    Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
    Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
    Me.sprList_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.[On]
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "명세서" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "일련번호"
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "요양기관기호"
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 2).RowSpan = 2
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "개인식별" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "번호"
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 3).RowSpan = 2
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "수진자"
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 4).RowSpan = 2
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "보험" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "종별"
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 5).RowSpan = 2
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "요양개시일자"
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 6).RowSpan = 2
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "주상병"
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 7).RowSpan = 2
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "부상병"
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 8).RowSpan = 2
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "진료" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "과목"
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 9).RowSpan = 2
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "특정기호"
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 10).RowSpan = 2
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "진료" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "결과" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "구분"
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 11).RowSpan = 2
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "입원" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "경로" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "구분"
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 12).RowSpan = 2
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "요양일수"
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 13).RowSpan = 2
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "소계_1"
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 14).RowSpan = 2
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "소계_2"
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 15).RowSpan = 2
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "가산율"
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 16).RowSpan = 2
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "가산금액"
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 17).RowSpan = 2
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "요양급여비용" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "총액"
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 18).RowSpan = 2
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "본인부담금"
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 19).RowSpan = 2
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "보험자" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "부담금"
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 20).RowSpan = 2
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "CT총액"
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 21).RowSpan = 2
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "MRI총액"
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 22).RowSpan = 2
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "초음파" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "진단료"
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 23).RowSpan = 2
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "최초입원일"
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 24).RowSpan = 2
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "진료비총액"
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 25).RowSpan = 2
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "100/100" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "본인" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "부담금"
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 26).ColumnSpan = 3
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(0, 26).Value = "비급여"
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(1, 26).Value = "선택진료"
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(1, 27).Value = "선택진료료이외"
    Me.sprList_Sheet1.ColumnHeader.Cells.Get(1, 28).Value = "병실료차"
    Me.sprList_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[On]
    Me.sprList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
    Me.sprList_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
    Me.sprList_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
    Me.sprList_Sheet1.ColumnHeader.DefaultStyle.Locked = False
    Me.sprList_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
    Me.sprList_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
    Me.sprList_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[On]
    Me.sprList_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[On]
    Me.sprList_Sheet1.ColumnHeader.Rows.Get(0).Height = 24.0!
    Me.sprList_Sheet1.ColumnHeader.Rows.Get(1).Height = 25.0!
    Me.sprList_Sheet1.Columns.Get(1).Width = 86.0!
    Me.sprList_Sheet1.Columns.Get(3).Width = 80.0!
    Me.sprList_Sheet1.Columns.Get(5).Width = 88.0!
    Me.sprList_Sheet1.Columns.Get(8).Width = 50.0!
    Me.sprList_Sheet1.Columns.Get(10).Width = 40.0!
    Me.sprList_Sheet1.Columns.Get(11).Width = 40.0!
    Me.sprList_Sheet1.Columns.Get(13).Width = 70.0!
    Me.sprList_Sheet1.Columns.Get(14).Width = 70.0!
    Me.sprList_Sheet1.Columns.Get(15).Width = 70.0!
    Me.sprList_Sheet1.Columns.Get(17).Width = 80.0!
    Me.sprList_Sheet1.Columns.Get(18).Width = 75.0!
    Me.sprList_Sheet1.Columns.Get(19).Width = 75.0!
    Me.sprList_Sheet1.Columns.Get(20).Width = 70.0!
    Me.sprList_Sheet1.Columns.Get(21).Width = 70.0!
    Me.sprList_Sheet1.Columns.Get(22).Width = 70.0!
    Me.sprList_Sheet1.Columns.Get(23).Width = 74.0!
    Me.sprList_Sheet1.Columns.Get(24).Width = 70.0!
    Me.sprList_Sheet1.Columns.Get(25).Width = 70.0!
    Me.sprList_Sheet1.Columns.Get(26).Label = "선택진료"
    Me.sprList_Sheet1.Columns.Get(26).Width = 70.0!
    Me.sprList_Sheet1.Columns.Get(27).Label = "선택진료료이외"
    Me.sprList_Sheet1.Columns.Get(27).Width = 70.0!
    Me.sprList_Sheet1.Columns.Get(28).Label = "병실료차"
    Me.sprList_Sheet1.Columns.Get(28).Width = 70.0!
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
    Me.sprList_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[On]
    Me.sprList_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
    Me.sprList_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
    Me.sprList_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
    Me.sprList_Sheet1.FilterBarHeaderStyle.Locked = False
    Me.sprList_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
    Me.sprList_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
    Me.sprList_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.[On]
    Me.sprList_Sheet1.RowHeader.Columns.Default.Resizable = False
    Me.sprList_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[On]
    Me.sprList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
    Me.sprList_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
    Me.sprList_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
    Me.sprList_Sheet1.RowHeader.DefaultStyle.Locked = False
    Me.sprList_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
    Me.sprList_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
    Me.sprList_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.[On]
    Me.sprList_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[On]
    Me.sprList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
    Me.sprList_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
    Me.sprList_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
    Me.sprList_Sheet1.SheetCornerStyle.Locked = False
    Me.sprList_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
    Me.sprList_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
    Me.sprList_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.[On]
    '  Formulas and custom names must be loaded with R1C1 reference style
    Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
    '
    'cBar
    '
    Me.cBar.BackColor = System.Drawing.Color.White
    '
    '
    '
    Me.cBar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.cBar.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
    Me.cBar.Location = New System.Drawing.Point(362, 140)
    Me.cBar.Name = "cBar"
    Me.cBar.ProgressTextVisible = True
    Me.cBar.Size = New System.Drawing.Size(171, 149)
    Me.cBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
    Me.cBar.TabIndex = 75
    '
    'frmEDIWDRGList
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(1021, 514)
    Me.Controls.Add(Me.cBar)
    Me.Controls.Add(Me.sprList)
    Me.Controls.Add(Me.pnlTitle)
    Me.EnableGlass = False
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmEDIWDRGList"
    Me.Text = "완화의료리스트"
    Me.pnlTitle.ResumeLayout(False)
    Me.pnlTitle.PerformLayout()
    Me.pnlSButton.ResumeLayout(False)
    CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents pnlTitle As DevComponents.DotNetBar.PanelEx
  Friend WithEvents pnlSButton As Panel
  Friend WithEvents cmdExit As DevComponents.DotNetBar.ButtonX
  Friend WithEvents cmdSearch As DevComponents.DotNetBar.ButtonX
  Friend WithEvents cmdPrinter As DevComponents.DotNetBar.ButtonX
  Friend WithEvents cmdPrint As DevComponents.DotNetBar.ButtonX
  Friend WithEvents cmdExcel As DevComponents.DotNetBar.ButtonX
  Friend WithEvents sprList As FarPoint.Win.Spread.FpSpread
  Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
  Friend WithEvents lblChasu As DevComponents.DotNetBar.LabelX
  Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
  Friend WithEvents lblYm As DevComponents.DotNetBar.LabelX
  Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
  Friend WithEvents lblSaup As DevComponents.DotNetBar.LabelX
  Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
  Friend WithEvents cBar As DevComponents.DotNetBar.Controls.CircularProgress
End Class
