Imports braneTec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWardNtp
    Inherits System.Windows.Forms.Form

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
        Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color913636324311194296252", "DataAreaDefault")
        Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text1047636324311194316253", "DataAreaDefault")
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NamedStyle3 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Static1223636324311194326254")
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NamedStyle4 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color1285636324311194336254")
        Dim NamedStyle5 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Static1303636324311194336254")
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWardNtp))
        Me.pnlWardNtp = New DevComponents.DotNetBar.PanelEx()
        Me.sprWardNtp = New FarPoint.Win.Spread.FpSpread()
        Me.sprWardNtp_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlWardNtp.SuspendLayout()
        CType(Me.sprWardNtp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprWardNtp_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlWardNtp
        '
        Me.pnlWardNtp.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlWardNtp.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlWardNtp.Controls.Add(Me.sprWardNtp)
        Me.pnlWardNtp.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlWardNtp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlWardNtp.Location = New System.Drawing.Point(0, 0)
        Me.pnlWardNtp.Name = "pnlWardNtp"
        Me.pnlWardNtp.Size = New System.Drawing.Size(797, 562)
        Me.pnlWardNtp.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlWardNtp.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlWardNtp.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlWardNtp.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlWardNtp.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlWardNtp.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlWardNtp.Style.GradientAngle = 90
        Me.pnlWardNtp.TabIndex = 0
        Me.pnlWardNtp.Text = "PanelEx1"
        '
        'sprWardNtp
        '
        Me.sprWardNtp.AccessibleDescription = "sprXrayResult, Sheet1, Row 0, Column 0, "
        Me.sprWardNtp.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentCell
        Me.sprWardNtp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprWardNtp.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprWardNtp.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sprWardNtp.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprWardNtp.HorizontalScrollBar.Name = ""
        Me.sprWardNtp.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer1
        Me.sprWardNtp.Location = New System.Drawing.Point(0, 0)
        Me.sprWardNtp.Name = "sprWardNtp"
        NamedStyle1.BackColor = System.Drawing.Color.Empty
        NamedStyle1.Font = New System.Drawing.Font("굴림", 9.0!)
        NamedStyle1.ForeColor = System.Drawing.Color.Empty
        NamedStyle1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        NamedStyle1.Parent = "DataAreaDefault"
        NamedStyle1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        NamedStyle2.BackColor = System.Drawing.Color.Empty
        TextCellType13.MaxLength = 32000
        NamedStyle2.CellType = TextCellType13
        NamedStyle2.Font = New System.Drawing.Font("굴림", 9.0!)
        NamedStyle2.ForeColor = System.Drawing.Color.Empty
        NamedStyle2.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        NamedStyle2.Parent = "DataAreaDefault"
        NamedStyle2.Renderer = TextCellType13
        NamedStyle2.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        NamedStyle3.BackColor = System.Drawing.Color.Empty
        TextCellType14.Static = True
        NamedStyle3.CellType = TextCellType14
        NamedStyle3.ForeColor = System.Drawing.Color.Empty
        NamedStyle3.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle3.Renderer = TextCellType14
        NamedStyle3.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        NamedStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        NamedStyle4.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        NamedStyle4.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        NamedStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        TextCellType15.Static = True
        NamedStyle5.CellType = TextCellType15
        NamedStyle5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        NamedStyle5.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle5.Renderer = TextCellType15
        NamedStyle5.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprWardNtp.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprWardNtp_Sheet1})
        Me.sprWardNtp.Size = New System.Drawing.Size(797, 562)
        Me.sprWardNtp.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprWardNtp.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle2, NamedStyle3, NamedStyle4, NamedStyle5})
        Me.sprWardNtp.TabIndex = 247
        Me.sprWardNtp.TabStripRatio = 0.6R
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprWardNtp.TextTipAppearance = TipAppearance1
        '
        'sprWardNtp_Sheet1
        '
        Me.sprWardNtp_Sheet1.Reset()
        Me.sprWardNtp_Sheet1.SheetName = "Sheet1"
        Me.sprWardNtp_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprWardNtp_Sheet1.ColumnCount = 999
        Me.sprWardNtp_Sheet1.RowHeader.ColumnCount = 5
        Me.sprWardNtp_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprWardNtp_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.sprWardNtp_Sheet1.ColumnFooter.Columns.Default.Width = 36.0!
        Me.sprWardNtp_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprWardNtp_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprWardNtp_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprWardNtp_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprWardNtp_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprWardNtp_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprWardNtp_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprWardNtp_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprWardNtp_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprWardNtp_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprWardNtp_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprWardNtp_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprWardNtp_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "시행분류"
        Me.sprWardNtp_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "시행명칭"
        Me.sprWardNtp_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "시행여부"
        Me.sprWardNtp_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "시행시간"
        Me.sprWardNtp_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "관련코드"
        Me.sprWardNtp_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "관련코드명"
        Me.sprWardNtp_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "jyAuto"
        Me.sprWardNtp_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "구분코드"
        Me.sprWardNtp_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "시행코드"
        Me.sprWardNtp_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "FeedBack"
        Me.sprWardNtp_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "ntpcDup"
        Me.sprWardNtp_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Count"
        Me.sprWardNtp_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "ntpsAuto"
        Me.sprWardNtp_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.sprWardNtp_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprWardNtp_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprWardNtp_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprWardNtp_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprWardNtp_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprWardNtp_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprWardNtp_Sheet1.ColumnHeader.Rows.Get(0).Height = 19.0!
        Me.sprWardNtp_Sheet1.ColumnHeader.Visible = False
        Me.sprWardNtp_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.sprWardNtp_Sheet1.Columns.Default.Width = 36.0!
        Me.sprWardNtp_Sheet1.Columns.Get(0).Label = "시행분류"
        Me.sprWardNtp_Sheet1.Columns.Get(0).StyleName = "Static1223636324311194326254"
        Me.sprWardNtp_Sheet1.Columns.Get(1).Label = "시행명칭"
        Me.sprWardNtp_Sheet1.Columns.Get(1).StyleName = "Static1223636324311194326254"
        Me.sprWardNtp_Sheet1.Columns.Get(2).Label = "시행여부"
        Me.sprWardNtp_Sheet1.Columns.Get(2).StyleName = "Static1303636324311194336254"
        Me.sprWardNtp_Sheet1.Columns.Get(3).Label = "시행시간"
        Me.sprWardNtp_Sheet1.Columns.Get(3).StyleName = "Static1303636324311194336254"
        Me.sprWardNtp_Sheet1.Columns.Get(4).Label = "관련코드"
        Me.sprWardNtp_Sheet1.Columns.Get(4).StyleName = "Static1223636324311194326254"
        Me.sprWardNtp_Sheet1.Columns.Get(5).Label = "관련코드명"
        Me.sprWardNtp_Sheet1.Columns.Get(5).StyleName = "Static1223636324311194326254"
        Me.sprWardNtp_Sheet1.Columns.Get(6).Label = "jyAuto"
        Me.sprWardNtp_Sheet1.Columns.Get(6).StyleName = "Static1223636324311194326254"
        Me.sprWardNtp_Sheet1.Columns.Get(7).Label = "구분코드"
        Me.sprWardNtp_Sheet1.Columns.Get(7).StyleName = "Static1223636324311194326254"
        Me.sprWardNtp_Sheet1.Columns.Get(8).Label = "시행코드"
        Me.sprWardNtp_Sheet1.Columns.Get(8).StyleName = "Static1223636324311194326254"
        Me.sprWardNtp_Sheet1.Columns.Get(9).Label = "FeedBack"
        Me.sprWardNtp_Sheet1.Columns.Get(9).StyleName = "Static1223636324311194326254"
        Me.sprWardNtp_Sheet1.Columns.Get(10).Label = "ntpcDup"
        Me.sprWardNtp_Sheet1.Columns.Get(10).StyleName = "Static1223636324311194326254"
        Me.sprWardNtp_Sheet1.Columns.Get(11).Label = "Count"
        Me.sprWardNtp_Sheet1.Columns.Get(11).StyleName = "Static1223636324311194326254"
        Me.sprWardNtp_Sheet1.Columns.Get(12).Label = "ntpsAuto"
        Me.sprWardNtp_Sheet1.Columns.Get(12).StyleName = "Static1223636324311194326254"
        Me.sprWardNtp_Sheet1.Columns.Get(13).StyleName = "Static1223636324311194326254"
        Me.sprWardNtp_Sheet1.Columns.Get(14).StyleName = "Static1223636324311194326254"
        Me.sprWardNtp_Sheet1.Columns.Get(15).StyleName = "Static1223636324311194326254"
        Me.sprWardNtp_Sheet1.Columns.Get(16).StyleName = "Static1223636324311194326254"
        Me.sprWardNtp_Sheet1.Columns.Get(17).StyleName = "Static1223636324311194326254"
        Me.sprWardNtp_Sheet1.Columns.Get(18).StyleName = "Static1223636324311194326254"
        Me.sprWardNtp_Sheet1.Columns.Get(19).StyleName = "Static1223636324311194326254"
        Me.sprWardNtp_Sheet1.DefaultStyleName = "Text1047636324311194316253"
        Me.sprWardNtp_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprWardNtp_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprWardNtp_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprWardNtp_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprWardNtp_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprWardNtp_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprWardNtp_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprWardNtp_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprWardNtp_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprWardNtp_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprWardNtp_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprWardNtp_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprWardNtp_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprWardNtp_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprWardNtp_Sheet1.RowHeader.Columns.Get(0).Width = 29.0!
        Me.sprWardNtp_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprWardNtp_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprWardNtp_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprWardNtp_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprWardNtp_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprWardNtp_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprWardNtp_Sheet1.Rows.Default.Height = 18.0!
        Me.sprWardNtp_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.sprWardNtp_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprWardNtp_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprWardNtp_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprWardNtp_Sheet1.SheetCornerStyle.Locked = False
        Me.sprWardNtp_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprWardNtp_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprWardNtp_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmWardNtp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(797, 562)
        Me.Controls.Add(Me.pnlWardNtp)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmWardNtp"
        Me.pnlWardNtp.ResumeLayout(False)
        CType(Me.sprWardNtp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprWardNtp_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlWardNtp As DevComponents.DotNetBar.PanelEx
    Friend WithEvents sprWardNtp As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprWardNtp_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
