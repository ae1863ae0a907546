<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSimsaAddBatch
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSimsaAddBatch))
        Dim FlatScrollBarRenderer1 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer2 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim FlatScrollBarRenderer4 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer3 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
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
        Dim TextCellType27 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType28 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType30 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType31 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType32 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType33 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType34 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType35 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType36 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType37 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType38 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType39 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType40 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType41 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType42 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType43 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType44 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType45 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType46 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.pnlTop = New DevExpress.XtraEditors.PanelControl()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnOk = New DevExpress.XtraEditors.SimpleButton()
        Me.pnlChamgo = New DevExpress.XtraEditors.PanelControl()
        Me.sprChamgo = New FarPoint.Win.Spread.FpSpread()
        Me.sprChamgo_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlChamgoTitle = New DevComponents.DotNetBar.PanelEx()
        Me.cmdChamgo = New DevComponents.DotNetBar.ButtonX()
        Me.lblChamgo = New DevComponents.DotNetBar.LabelX()
        Me.pnlCode = New DevExpress.XtraEditors.PanelControl()
        Me.sprCode = New FarPoint.Win.Spread.FpSpread()
        Me.sprCode_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlCodeSub = New DevComponents.DotNetBar.PanelEx()
        Me.mnubSimsa = New DevComponents.DotNetBar.ContextMenuBar()
        Me.mnuMenu = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuDelete = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuMeonheo = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuChamgo = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuJabo = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuDp01 = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuDp04 = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuDp05 = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuDp06 = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuSkMenu = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuSkMeonheo = New DevComponents.DotNetBar.ButtonItem()
        Me.lblCode = New DevComponents.DotNetBar.LabelX()
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        CType(Me.pnlChamgo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlChamgo.SuspendLayout()
        CType(Me.sprChamgo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprChamgo_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlChamgoTitle.SuspendLayout()
        CType(Me.pnlCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCode.SuspendLayout()
        CType(Me.sprCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCode_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCodeSub.SuspendLayout()
        CType(Me.mnubSimsa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.btnCancel)
        Me.pnlTop.Controls.Add(Me.btnOk)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(833, 35)
        Me.pnlTop.TabIndex = 0
        '
        'btnCancel
        '
        Me.btnCancel.Appearance.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnCancel.Appearance.Options.UseFont = True
        Me.btnCancel.ImageOptions.Image = CType(resources.GetObject("btnCancel.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCancel.Location = New System.Drawing.Point(772, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(56, 26)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "취소"
        '
        'btnOk
        '
        Me.btnOk.Appearance.Font = New System.Drawing.Font("돋움", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnOk.Appearance.Options.UseFont = True
        Me.btnOk.ImageOptions.Image = CType(resources.GetObject("btnOk.ImageOptions.Image"), System.Drawing.Image)
        Me.btnOk.Location = New System.Drawing.Point(715, 4)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(56, 26)
        Me.btnOk.TabIndex = 4
        Me.btnOk.Tag = "OK"
        Me.btnOk.Text = "확인"
        '
        'pnlChamgo
        '
        Me.pnlChamgo.Controls.Add(Me.sprChamgo)
        Me.pnlChamgo.Controls.Add(Me.pnlChamgoTitle)
        Me.pnlChamgo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlChamgo.Location = New System.Drawing.Point(0, 373)
        Me.pnlChamgo.Name = "pnlChamgo"
        Me.pnlChamgo.Size = New System.Drawing.Size(833, 174)
        Me.pnlChamgo.TabIndex = 1
        '
        'sprChamgo
        '
        Me.sprChamgo.AccessibleDescription = "sprChamgo, Sheet1, Row 0, Column 0, "
        Me.sprChamgo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprChamgo.EditModeReplace = True
        Me.sprChamgo.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprChamgo.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer1.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer1.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer1.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprChamgo.HorizontalScrollBar.Renderer = FlatScrollBarRenderer1
        Me.sprChamgo.Location = New System.Drawing.Point(2, 30)
        Me.sprChamgo.Name = "sprChamgo"
        Me.sprChamgo.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprChamgo_Sheet1})
        Me.sprChamgo.Size = New System.Drawing.Size(829, 142)
        Me.sprChamgo.TabIndex = 70
        Me.sprChamgo.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprChamgo.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer2.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer2.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer2.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprChamgo.VerticalScrollBar.Renderer = FlatScrollBarRenderer2
        '
        'sprChamgo_Sheet1
        '
        Me.sprChamgo_Sheet1.Reset()
        Me.sprChamgo_Sheet1.SheetName = "Sheet1"
        Me.sprChamgo_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprChamgo_Sheet1.ColumnCount = 8
        Me.sprChamgo_Sheet1.RowHeader.ColumnCount = 0
        Me.sprChamgo_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChamgo_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChamgo_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprChamgo_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChamgo_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChamgo_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprChamgo_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprChamgo_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.sprChamgo_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprChamgo_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "참고구분"
        Me.sprChamgo_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "구분코드"
        Me.sprChamgo_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "줄번호"
        Me.sprChamgo_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "참고사항"
        Me.sprChamgo_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "구분"
        Me.sprChamgo_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "일자"
        Me.sprChamgo_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "순번"
        Me.sprChamgo_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "자동입력"
        Me.sprChamgo_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprChamgo_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprChamgo_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprChamgo_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprChamgo_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChamgo_Sheet1.Columns.Get(0).Label = "참고구분"
        Me.sprChamgo_Sheet1.Columns.Get(0).Locked = True
        Me.sprChamgo_Sheet1.Columns.Get(0).Tag = "참고구분"
        Me.sprChamgo_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChamgo_Sheet1.Columns.Get(0).Width = 98.0!
        Me.sprChamgo_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.sprChamgo_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChamgo_Sheet1.Columns.Get(1).Label = "구분코드"
        Me.sprChamgo_Sheet1.Columns.Get(1).Locked = True
        Me.sprChamgo_Sheet1.Columns.Get(1).Tag = "구분코드"
        Me.sprChamgo_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChamgo_Sheet1.Columns.Get(1).Width = 73.0!
        Me.sprChamgo_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.sprChamgo_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChamgo_Sheet1.Columns.Get(2).Label = "줄번호"
        Me.sprChamgo_Sheet1.Columns.Get(2).Locked = True
        Me.sprChamgo_Sheet1.Columns.Get(2).Tag = "줄번호"
        Me.sprChamgo_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChamgo_Sheet1.Columns.Get(2).Width = 50.0!
        Me.sprChamgo_Sheet1.Columns.Get(3).CellType = TextCellType4
        Me.sprChamgo_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprChamgo_Sheet1.Columns.Get(3).Label = "참고사항"
        Me.sprChamgo_Sheet1.Columns.Get(3).Locked = True
        Me.sprChamgo_Sheet1.Columns.Get(3).Tag = "참고사항"
        Me.sprChamgo_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChamgo_Sheet1.Columns.Get(3).Width = 542.0!
        Me.sprChamgo_Sheet1.Columns.Get(4).CellType = TextCellType5
        Me.sprChamgo_Sheet1.Columns.Get(4).Label = "구분"
        Me.sprChamgo_Sheet1.Columns.Get(4).Locked = True
        Me.sprChamgo_Sheet1.Columns.Get(4).TabStop = True
        Me.sprChamgo_Sheet1.Columns.Get(4).Tag = "구분"
        Me.sprChamgo_Sheet1.Columns.Get(4).Width = 44.0!
        Me.sprChamgo_Sheet1.Columns.Get(5).CellType = TextCellType6
        Me.sprChamgo_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChamgo_Sheet1.Columns.Get(5).Label = "일자"
        Me.sprChamgo_Sheet1.Columns.Get(5).Locked = True
        Me.sprChamgo_Sheet1.Columns.Get(5).Tag = "일자"
        Me.sprChamgo_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChamgo_Sheet1.Columns.Get(5).Width = 80.0!
        Me.sprChamgo_Sheet1.Columns.Get(6).CellType = TextCellType7
        Me.sprChamgo_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChamgo_Sheet1.Columns.Get(6).Label = "순번"
        Me.sprChamgo_Sheet1.Columns.Get(6).Locked = True
        Me.sprChamgo_Sheet1.Columns.Get(6).Tag = "순번"
        Me.sprChamgo_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChamgo_Sheet1.Columns.Get(6).Width = 35.0!
        Me.sprChamgo_Sheet1.Columns.Get(7).CellType = TextCellType8
        Me.sprChamgo_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprChamgo_Sheet1.Columns.Get(7).Label = "자동입력"
        Me.sprChamgo_Sheet1.Columns.Get(7).Locked = True
        Me.sprChamgo_Sheet1.Columns.Get(7).Tag = "자동입력"
        Me.sprChamgo_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprChamgo_Sheet1.Columns.Get(7).Width = 30.0!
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
        Me.sprChamgo_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprChamgo_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.LightGray, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Me.sprChamgo_Sheet1.Protect = True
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
        'pnlChamgoTitle
        '
        Me.pnlChamgoTitle.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlChamgoTitle.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlChamgoTitle.Controls.Add(Me.cmdChamgo)
        Me.pnlChamgoTitle.Controls.Add(Me.lblChamgo)
        Me.pnlChamgoTitle.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlChamgoTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlChamgoTitle.Location = New System.Drawing.Point(2, 2)
        Me.pnlChamgoTitle.Name = "pnlChamgoTitle"
        Me.pnlChamgoTitle.Size = New System.Drawing.Size(829, 28)
        Me.pnlChamgoTitle.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlChamgoTitle.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlChamgoTitle.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlChamgoTitle.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlChamgoTitle.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlChamgoTitle.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlChamgoTitle.Style.GradientAngle = 90
        Me.pnlChamgoTitle.TabIndex = 71
        '
        'cmdChamgo
        '
        Me.cmdChamgo.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdChamgo.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdChamgo.Font = New System.Drawing.Font("돋움", 9.75!)
        Me.cmdChamgo.Location = New System.Drawing.Point(219, 4)
        Me.cmdChamgo.Name = "cmdChamgo"
        Me.cmdChamgo.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.cmdChamgo.Size = New System.Drawing.Size(100, 21)
        Me.cmdChamgo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdChamgo.Symbol = ChrW(&HF016)
        Me.cmdChamgo.SymbolColor = System.Drawing.Color.DodgerBlue
        Me.cmdChamgo.SymbolSize = 13.0!
        Me.cmdChamgo.TabIndex = 206
        Me.cmdChamgo.Text = "명세서참고"
        '
        'lblChamgo
        '
        Me.lblChamgo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblChamgo.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblChamgo.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblChamgo.Location = New System.Drawing.Point(10, 6)
        Me.lblChamgo.Name = "lblChamgo"
        Me.lblChamgo.Size = New System.Drawing.Size(162, 16)
        Me.lblChamgo.Symbol = ChrW(&HF00B)
        Me.lblChamgo.SymbolColor = System.Drawing.Color.Blue
        Me.lblChamgo.SymbolSize = 14.0!
        Me.lblChamgo.TabIndex = 203
        Me.lblChamgo.Text = "특정내역(참고사항)"
        '
        'pnlCode
        '
        Me.pnlCode.Controls.Add(Me.sprCode)
        Me.pnlCode.Controls.Add(Me.pnlCodeSub)
        Me.pnlCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCode.Location = New System.Drawing.Point(0, 35)
        Me.pnlCode.Name = "pnlCode"
        Me.pnlCode.Size = New System.Drawing.Size(833, 338)
        Me.pnlCode.TabIndex = 2
        '
        'sprCode
        '
        Me.sprCode.AccessibleDescription = "sprCode, Sheet1, Row 0, Column 0"
        Me.sprCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprCode.EditModeReplace = True
        Me.sprCode.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprCode.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer4.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer4.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer4.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprCode.HorizontalScrollBar.Renderer = FlatScrollBarRenderer4
        Me.sprCode.Location = New System.Drawing.Point(2, 33)
        Me.sprCode.Name = "sprCode"
        Me.sprCode.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprCode_Sheet1})
        Me.sprCode.Size = New System.Drawing.Size(829, 303)
        Me.sprCode.TabIndex = 90
        Me.sprCode.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprCode.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer3.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        FlatScrollBarRenderer3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        FlatScrollBarRenderer3.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        FlatScrollBarRenderer3.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.sprCode.VerticalScrollBar.Renderer = FlatScrollBarRenderer3
        '
        'sprCode_Sheet1
        '
        Me.sprCode_Sheet1.Reset()
        Me.sprCode_Sheet1.SheetName = "Sheet1"
        Me.sprCode_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprCode_Sheet1.ColumnCount = 41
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
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "No"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "명칭"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "예"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "단가"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "일투"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "D"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "총투"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "일회투약"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "금액"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "면허종류"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "면허번호"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "변경일자"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "전산코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "급여구분"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "코드구분"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "가산구분"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "위탁구분"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "위탁기관"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "검사일자"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "적용일자"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "항코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "목코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "약수가항코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "약수가목코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "EDI항코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 26).Value = "EDI목코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 27).Value = "서면항코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 28).Value = "서면목코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 29).Value = "예외"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 30).Value = "금액1"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 31).Value = "금액2"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 32).Value = "준용식"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 33).Value = "상한차액"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 34).Value = "상한가"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 35).Value = "항코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 36).Value = "목코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 37).Value = "Seq"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 38).Value = "진료일자"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 39).Value = "위탁진료14일추가처방"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 40).Value = "확인코드"
        Me.sprCode_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprCode_Sheet1.ColumnHeader.Rows.Get(0).Height = 29.0!
        Me.sprCode_Sheet1.Columns.Get(0).CellType = TextCellType9
        Me.sprCode_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(0).Label = "No"
        Me.sprCode_Sheet1.Columns.Get(0).Locked = True
        Me.sprCode_Sheet1.Columns.Get(0).Tag = "No"
        Me.sprCode_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(0).Width = 23.0!
        Me.sprCode_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.LightCyan
        Me.sprCode_Sheet1.Columns.Get(1).CellType = TextCellType10
        Me.sprCode_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCode_Sheet1.Columns.Get(1).Label = "코드"
        Me.sprCode_Sheet1.Columns.Get(1).Tag = "코드"
        Me.sprCode_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(1).Width = 65.0!
        Me.sprCode_Sheet1.Columns.Get(2).CellType = TextCellType11
        Me.sprCode_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCode_Sheet1.Columns.Get(2).Label = "명칭"
        Me.sprCode_Sheet1.Columns.Get(2).Locked = True
        Me.sprCode_Sheet1.Columns.Get(2).Tag = "명칭"
        Me.sprCode_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(2).Width = 238.0!
        Me.sprCode_Sheet1.Columns.Get(3).BackColor = System.Drawing.Color.LightCyan
        TextCellType12.MaxLength = 2
        Me.sprCode_Sheet1.Columns.Get(3).CellType = TextCellType12
        Me.sprCode_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(3).Label = "예"
        Me.sprCode_Sheet1.Columns.Get(3).Tag = "예"
        Me.sprCode_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(3).Width = 27.0!
        Me.sprCode_Sheet1.Columns.Get(4).BackColor = System.Drawing.Color.LightCyan
        TextCellType13.MaxLength = 20
        Me.sprCode_Sheet1.Columns.Get(4).CellType = TextCellType13
        Me.sprCode_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCode_Sheet1.Columns.Get(4).Label = "단가"
        Me.sprCode_Sheet1.Columns.Get(4).Locked = False
        Me.sprCode_Sheet1.Columns.Get(4).TabStop = True
        Me.sprCode_Sheet1.Columns.Get(4).Tag = "단가"
        Me.sprCode_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(4).Width = 73.0!
        Me.sprCode_Sheet1.Columns.Get(5).BackColor = System.Drawing.Color.LightCyan
        NumberCellType1.DecimalPlaces = 4
        NumberCellType1.MaximumValue = 9999999.9999R
        NumberCellType1.MinimumValue = 0R
        Me.sprCode_Sheet1.Columns.Get(5).CellType = NumberCellType1
        Me.sprCode_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCode_Sheet1.Columns.Get(5).Label = "일투"
        Me.sprCode_Sheet1.Columns.Get(5).Tag = "일투"
        Me.sprCode_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(5).Width = 68.0!
        Me.sprCode_Sheet1.Columns.Get(6).BackColor = System.Drawing.Color.LightCyan
        TextCellType14.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.Numeric
        TextCellType14.MaxLength = 3
        Me.sprCode_Sheet1.Columns.Get(6).CellType = TextCellType14
        Me.sprCode_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCode_Sheet1.Columns.Get(6).Label = "D"
        Me.sprCode_Sheet1.Columns.Get(6).Tag = "D"
        Me.sprCode_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(6).Width = 28.0!
        Me.sprCode_Sheet1.Columns.Get(7).BackColor = System.Drawing.Color.LightCyan
        TextCellType15.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.Numeric
        TextCellType15.MaxLength = 3
        Me.sprCode_Sheet1.Columns.Get(7).CellType = TextCellType15
        Me.sprCode_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCode_Sheet1.Columns.Get(7).Label = "총투"
        Me.sprCode_Sheet1.Columns.Get(7).Tag = "총투"
        Me.sprCode_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(7).Width = 38.0!
        Me.sprCode_Sheet1.Columns.Get(8).BackColor = System.Drawing.Color.White
        NumberCellType2.DecimalPlaces = 4
        NumberCellType2.MaximumValue = 9999999.9999R
        NumberCellType2.MinimumValue = 0R
        Me.sprCode_Sheet1.Columns.Get(8).CellType = NumberCellType2
        Me.sprCode_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCode_Sheet1.Columns.Get(8).Label = "일회투약"
        Me.sprCode_Sheet1.Columns.Get(8).Tag = "일회투약"
        Me.sprCode_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(8).Width = 67.0!
        Me.sprCode_Sheet1.Columns.Get(9).CellType = TextCellType16
        Me.sprCode_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCode_Sheet1.Columns.Get(9).Label = "금액"
        Me.sprCode_Sheet1.Columns.Get(9).Locked = True
        Me.sprCode_Sheet1.Columns.Get(9).TabStop = True
        Me.sprCode_Sheet1.Columns.Get(9).Tag = "금액"
        Me.sprCode_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(9).Width = 79.0!
        Me.sprCode_Sheet1.Columns.Get(10).CellType = TextCellType17
        Me.sprCode_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(10).Label = "면허종류"
        Me.sprCode_Sheet1.Columns.Get(10).Tag = "면허종류"
        Me.sprCode_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(10).Width = 35.0!
        Me.sprCode_Sheet1.Columns.Get(11).CellType = TextCellType18
        Me.sprCode_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(11).Label = "면허번호"
        Me.sprCode_Sheet1.Columns.Get(11).Tag = "면허번호"
        Me.sprCode_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(12).CellType = TextCellType19
        Me.sprCode_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(12).Label = "변경일자"
        Me.sprCode_Sheet1.Columns.Get(12).Tag = "변경일자"
        Me.sprCode_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(12).Width = 70.0!
        Me.sprCode_Sheet1.Columns.Get(13).CellType = TextCellType20
        Me.sprCode_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCode_Sheet1.Columns.Get(13).Label = "전산코드"
        Me.sprCode_Sheet1.Columns.Get(13).Locked = True
        Me.sprCode_Sheet1.Columns.Get(13).Tag = "전산코드"
        Me.sprCode_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(13).Width = 73.0!
        Me.sprCode_Sheet1.Columns.Get(14).BackColor = System.Drawing.Color.LightCyan
        Me.sprCode_Sheet1.Columns.Get(14).CellType = TextCellType21
        Me.sprCode_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCode_Sheet1.Columns.Get(14).Label = "급여구분"
        Me.sprCode_Sheet1.Columns.Get(14).Locked = False
        Me.sprCode_Sheet1.Columns.Get(14).Tag = "급여구분"
        Me.sprCode_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(14).Width = 33.0!
        Me.sprCode_Sheet1.Columns.Get(15).CellType = TextCellType22
        Me.sprCode_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(15).Label = "코드구분"
        Me.sprCode_Sheet1.Columns.Get(15).Locked = True
        Me.sprCode_Sheet1.Columns.Get(15).Tag = "코드구분"
        Me.sprCode_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(15).Width = 33.0!
        Me.sprCode_Sheet1.Columns.Get(16).CellType = TextCellType23
        Me.sprCode_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(16).Label = "가산구분"
        Me.sprCode_Sheet1.Columns.Get(16).Locked = True
        Me.sprCode_Sheet1.Columns.Get(16).Tag = "가산구분"
        Me.sprCode_Sheet1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(16).Width = 33.0!
        Me.sprCode_Sheet1.Columns.Get(17).CellType = TextCellType24
        Me.sprCode_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(17).Label = "위탁구분"
        Me.sprCode_Sheet1.Columns.Get(17).Locked = True
        Me.sprCode_Sheet1.Columns.Get(17).Tag = "위탁구분"
        Me.sprCode_Sheet1.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(17).Width = 35.0!
        Me.sprCode_Sheet1.Columns.Get(18).CellType = TextCellType25
        Me.sprCode_Sheet1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(18).Label = "위탁기관"
        Me.sprCode_Sheet1.Columns.Get(18).Locked = True
        Me.sprCode_Sheet1.Columns.Get(18).Tag = "위탁기관"
        Me.sprCode_Sheet1.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(18).Width = 69.0!
        Me.sprCode_Sheet1.Columns.Get(19).CellType = TextCellType26
        Me.sprCode_Sheet1.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(19).Label = "검사일자"
        Me.sprCode_Sheet1.Columns.Get(19).Locked = True
        Me.sprCode_Sheet1.Columns.Get(19).Tag = "검사일자"
        Me.sprCode_Sheet1.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(19).Width = 70.0!
        Me.sprCode_Sheet1.Columns.Get(20).CellType = TextCellType27
        Me.sprCode_Sheet1.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(20).Label = "적용일자"
        Me.sprCode_Sheet1.Columns.Get(20).Locked = True
        Me.sprCode_Sheet1.Columns.Get(20).Tag = "적용일자"
        Me.sprCode_Sheet1.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(20).Width = 70.0!
        Me.sprCode_Sheet1.Columns.Get(21).CellType = TextCellType28
        Me.sprCode_Sheet1.Columns.Get(21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(21).Label = "항코드"
        Me.sprCode_Sheet1.Columns.Get(21).Locked = True
        Me.sprCode_Sheet1.Columns.Get(21).Tag = "항코드"
        Me.sprCode_Sheet1.Columns.Get(21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(21).Width = 42.0!
        Me.sprCode_Sheet1.Columns.Get(22).CellType = TextCellType29
        Me.sprCode_Sheet1.Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(22).Label = "목코드"
        Me.sprCode_Sheet1.Columns.Get(22).Locked = True
        Me.sprCode_Sheet1.Columns.Get(22).Tag = "목코드"
        Me.sprCode_Sheet1.Columns.Get(22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(22).Width = 42.0!
        Me.sprCode_Sheet1.Columns.Get(23).CellType = TextCellType30
        Me.sprCode_Sheet1.Columns.Get(23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(23).Label = "약수가항코드"
        Me.sprCode_Sheet1.Columns.Get(23).Tag = "약수가항코드"
        Me.sprCode_Sheet1.Columns.Get(23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(23).Width = 45.0!
        Me.sprCode_Sheet1.Columns.Get(24).CellType = TextCellType31
        Me.sprCode_Sheet1.Columns.Get(24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(24).Label = "약수가목코드"
        Me.sprCode_Sheet1.Columns.Get(24).Tag = "약수가목코드"
        Me.sprCode_Sheet1.Columns.Get(24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(24).Width = 45.0!
        Me.sprCode_Sheet1.Columns.Get(25).CellType = TextCellType32
        Me.sprCode_Sheet1.Columns.Get(25).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(25).Label = "EDI항코드"
        Me.sprCode_Sheet1.Columns.Get(25).Tag = "EDI항코드"
        Me.sprCode_Sheet1.Columns.Get(25).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(25).Width = 41.0!
        Me.sprCode_Sheet1.Columns.Get(26).CellType = TextCellType33
        Me.sprCode_Sheet1.Columns.Get(26).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(26).Label = "EDI목코드"
        Me.sprCode_Sheet1.Columns.Get(26).Tag = "EDI목코드"
        Me.sprCode_Sheet1.Columns.Get(26).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(26).Width = 41.0!
        Me.sprCode_Sheet1.Columns.Get(27).CellType = TextCellType34
        Me.sprCode_Sheet1.Columns.Get(27).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(27).Label = "서면항코드"
        Me.sprCode_Sheet1.Columns.Get(27).Tag = "서면항코드"
        Me.sprCode_Sheet1.Columns.Get(27).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(27).Width = 42.0!
        Me.sprCode_Sheet1.Columns.Get(28).CellType = TextCellType35
        Me.sprCode_Sheet1.Columns.Get(28).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(28).Label = "서면목코드"
        Me.sprCode_Sheet1.Columns.Get(28).Tag = "서면목코드"
        Me.sprCode_Sheet1.Columns.Get(28).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(28).Width = 42.0!
        Me.sprCode_Sheet1.Columns.Get(29).CellType = TextCellType36
        Me.sprCode_Sheet1.Columns.Get(29).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(29).Label = "예외"
        Me.sprCode_Sheet1.Columns.Get(29).Locked = True
        Me.sprCode_Sheet1.Columns.Get(29).Tag = "예외"
        Me.sprCode_Sheet1.Columns.Get(29).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(29).Width = 34.0!
        Me.sprCode_Sheet1.Columns.Get(30).CellType = TextCellType37
        Me.sprCode_Sheet1.Columns.Get(30).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCode_Sheet1.Columns.Get(30).Label = "금액1"
        Me.sprCode_Sheet1.Columns.Get(30).Locked = True
        Me.sprCode_Sheet1.Columns.Get(30).Tag = "금액1"
        Me.sprCode_Sheet1.Columns.Get(30).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(30).Width = 74.0!
        Me.sprCode_Sheet1.Columns.Get(31).CellType = TextCellType38
        Me.sprCode_Sheet1.Columns.Get(31).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCode_Sheet1.Columns.Get(31).Label = "금액2"
        Me.sprCode_Sheet1.Columns.Get(31).Locked = True
        Me.sprCode_Sheet1.Columns.Get(31).Tag = "금액2"
        Me.sprCode_Sheet1.Columns.Get(31).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(31).Width = 74.0!
        Me.sprCode_Sheet1.Columns.Get(32).CellType = TextCellType39
        Me.sprCode_Sheet1.Columns.Get(32).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCode_Sheet1.Columns.Get(32).Label = "준용식"
        Me.sprCode_Sheet1.Columns.Get(32).Locked = True
        Me.sprCode_Sheet1.Columns.Get(32).Tag = "준용식"
        Me.sprCode_Sheet1.Columns.Get(32).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(32).Width = 168.0!
        Me.sprCode_Sheet1.Columns.Get(33).CellType = TextCellType40
        Me.sprCode_Sheet1.Columns.Get(33).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(33).Label = "상한차액"
        Me.sprCode_Sheet1.Columns.Get(33).Locked = True
        Me.sprCode_Sheet1.Columns.Get(33).Tag = "상한차액"
        Me.sprCode_Sheet1.Columns.Get(33).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(34).CellType = TextCellType41
        Me.sprCode_Sheet1.Columns.Get(34).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(34).Label = "상한가"
        Me.sprCode_Sheet1.Columns.Get(34).Locked = True
        Me.sprCode_Sheet1.Columns.Get(34).Tag = "상한가"
        Me.sprCode_Sheet1.Columns.Get(34).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(34).Width = 56.0!
        Me.sprCode_Sheet1.Columns.Get(35).CellType = TextCellType42
        Me.sprCode_Sheet1.Columns.Get(35).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(35).Label = "항코드"
        Me.sprCode_Sheet1.Columns.Get(35).Locked = True
        Me.sprCode_Sheet1.Columns.Get(35).Tag = "항코드"
        Me.sprCode_Sheet1.Columns.Get(35).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(35).Width = 31.0!
        Me.sprCode_Sheet1.Columns.Get(36).CellType = TextCellType43
        Me.sprCode_Sheet1.Columns.Get(36).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(36).Label = "목코드"
        Me.sprCode_Sheet1.Columns.Get(36).Locked = True
        Me.sprCode_Sheet1.Columns.Get(36).Tag = "목코드"
        Me.sprCode_Sheet1.Columns.Get(36).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(36).Width = 31.0!
        Me.sprCode_Sheet1.Columns.Get(37).CellType = TextCellType44
        Me.sprCode_Sheet1.Columns.Get(37).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(37).Label = "Seq"
        Me.sprCode_Sheet1.Columns.Get(37).Locked = True
        Me.sprCode_Sheet1.Columns.Get(37).Tag = "Seq"
        Me.sprCode_Sheet1.Columns.Get(37).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(37).Width = 43.0!
        Me.sprCode_Sheet1.Columns.Get(38).CellType = TextCellType45
        Me.sprCode_Sheet1.Columns.Get(38).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(38).Label = "진료일자"
        Me.sprCode_Sheet1.Columns.Get(38).Locked = True
        Me.sprCode_Sheet1.Columns.Get(38).Tag = "진료일자"
        Me.sprCode_Sheet1.Columns.Get(38).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(38).Width = 74.0!
        Me.sprCode_Sheet1.Columns.Get(39).CellType = TextCellType46
        Me.sprCode_Sheet1.Columns.Get(39).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(39).Label = "위탁진료14일추가처방"
        Me.sprCode_Sheet1.Columns.Get(39).Locked = True
        Me.sprCode_Sheet1.Columns.Get(39).Tag = "overNot"
        Me.sprCode_Sheet1.Columns.Get(39).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(39).Width = 27.0!
        Me.sprCode_Sheet1.Columns.Get(40).Label = "확인코드"
        Me.sprCode_Sheet1.Columns.Get(40).Tag = "확인코드"
        Me.sprCode_Sheet1.Columns.Get(40).Width = 150.0!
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
        Me.sprCode_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprCode_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.LightGray, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Me.sprCode_Sheet1.PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
        Me.sprCode_Sheet1.Protect = True
        Me.sprCode_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprCode_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprCode_Sheet1.Rows.Get(6).Height = 23.0!
        Me.sprCode_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCode_Sheet1.SheetCornerStyle.Locked = False
        Me.sprCode_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'pnlCodeSub
        '
        Me.pnlCodeSub.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlCodeSub.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlCodeSub.Controls.Add(Me.mnubSimsa)
        Me.pnlCodeSub.Controls.Add(Me.lblCode)
        Me.pnlCodeSub.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlCodeSub.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCodeSub.Location = New System.Drawing.Point(2, 2)
        Me.pnlCodeSub.Name = "pnlCodeSub"
        Me.pnlCodeSub.Size = New System.Drawing.Size(829, 31)
        Me.pnlCodeSub.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlCodeSub.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlCodeSub.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlCodeSub.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlCodeSub.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlCodeSub.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlCodeSub.Style.GradientAngle = 90
        Me.pnlCodeSub.TabIndex = 91
        '
        'mnubSimsa
        '
        Me.mnubSimsa.AntiAlias = True
        Me.mnubSimsa.DockSide = DevComponents.DotNetBar.eDockSide.Document
        Me.mnubSimsa.Font = New System.Drawing.Font("맑은 고딕", 9.0!)
        Me.mnubSimsa.IsMaximized = False
        Me.mnubSimsa.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuMenu, Me.mnuSkMenu})
        Me.mnubSimsa.Location = New System.Drawing.Point(418, 3)
        Me.mnubSimsa.Name = "mnubSimsa"
        Me.mnubSimsa.Size = New System.Drawing.Size(184, 27)
        Me.mnubSimsa.Stretch = True
        Me.mnubSimsa.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.mnubSimsa.TabIndex = 213
        Me.mnubSimsa.TabStop = False
        Me.mnubSimsa.Text = "ContextMenuBar1"
        '
        'mnuMenu
        '
        Me.mnuMenu.AutoExpandOnClick = True
        Me.mnuMenu.Name = "mnuMenu"
        Me.mnuMenu.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuDelete, Me.mnuMeonheo, Me.mnuChamgo, Me.mnuJabo, Me.mnuDp01, Me.mnuDp04, Me.mnuDp05, Me.mnuDp06})
        Me.mnuMenu.Text = "메뉴"
        '
        'mnuDelete
        '
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.Text = "삭제"
        '
        'mnuMeonheo
        '
        Me.mnuMeonheo.BeginGroup = True
        Me.mnuMeonheo.Name = "mnuMeonheo"
        Me.mnuMeonheo.Text = "면허번호변경"
        '
        'mnuChamgo
        '
        Me.mnuChamgo.Name = "mnuChamgo"
        Me.mnuChamgo.Text = "참고사항입력"
        '
        'mnuJabo
        '
        Me.mnuJabo.BeginGroup = True
        Me.mnuJabo.Name = "mnuJabo"
        Me.mnuJabo.Text = "자보환자납부액"
        Me.mnuJabo.Visible = False
        '
        'mnuDp01
        '
        Me.mnuDp01.BeginGroup = True
        Me.mnuDp01.Name = "mnuDp01"
        Me.mnuDp01.Tag = "01"
        Me.mnuDp01.Text = "위탁검사의뢰기관"
        '
        'mnuDp04
        '
        Me.mnuDp04.Name = "mnuDp04"
        Me.mnuDp04.Tag = "04"
        Me.mnuDp04.Text = "위탁진료의뢰기관"
        '
        'mnuDp05
        '
        Me.mnuDp05.Name = "mnuDp05"
        Me.mnuDp05.Tag = "05"
        Me.mnuDp05.Text = "공동시설의뢰기관"
        '
        'mnuDp06
        '
        Me.mnuDp06.Name = "mnuDp06"
        Me.mnuDp06.Tag = "06"
        Me.mnuDp06.Text = "개방병원의뢰기관"
        '
        'mnuSkMenu
        '
        Me.mnuSkMenu.AutoExpandOnClick = True
        Me.mnuSkMenu.Name = "mnuSkMenu"
        Me.mnuSkMenu.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuSkMeonheo})
        Me.mnuSkMenu.Text = "상병메뉴"
        '
        'mnuSkMeonheo
        '
        Me.mnuSkMeonheo.Name = "mnuSkMeonheo"
        Me.mnuSkMeonheo.Text = "면허번호변경"
        '
        'lblCode
        '
        Me.lblCode.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblCode.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblCode.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblCode.Location = New System.Drawing.Point(1, 8)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Size = New System.Drawing.Size(125, 16)
        Me.lblCode.Symbol = ChrW(&HF00B)
        Me.lblCode.SymbolColor = System.Drawing.Color.Blue
        Me.lblCode.SymbolSize = 14.0!
        Me.lblCode.TabIndex = 204
        Me.lblCode.Text = "원내처방내역"
        '
        'frmSimsaAddBatch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(833, 547)
        Me.Controls.Add(Me.pnlCode)
        Me.Controls.Add(Me.pnlChamgo)
        Me.Controls.Add(Me.pnlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSimsaAddBatch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "일괄추가청구입력"
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        CType(Me.pnlChamgo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlChamgo.ResumeLayout(False)
        CType(Me.sprChamgo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprChamgo_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlChamgoTitle.ResumeLayout(False)
        CType(Me.pnlCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCode.ResumeLayout(False)
        CType(Me.sprCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCode_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCodeSub.ResumeLayout(False)
        CType(Me.mnubSimsa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlTop As DevExpress.XtraEditors.PanelControl
    Friend WithEvents pnlChamgo As DevExpress.XtraEditors.PanelControl
    Friend WithEvents pnlCode As DevExpress.XtraEditors.PanelControl
    Friend WithEvents sprChamgo As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprChamgo_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlChamgoTitle As DevComponents.DotNetBar.PanelEx
    Friend WithEvents cmdChamgo As DevComponents.DotNetBar.ButtonX
    Friend WithEvents lblChamgo As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprCode As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprCode_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlCodeSub As DevComponents.DotNetBar.PanelEx
    Friend WithEvents mnubSimsa As DevComponents.DotNetBar.ContextMenuBar
    Friend WithEvents mnuMenu As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuDelete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuMeonheo As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuChamgo As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuJabo As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuDp01 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuDp04 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuDp05 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuDp06 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuSkMenu As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuSkMeonheo As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents lblCode As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnOk As DevExpress.XtraEditors.SimpleButton
End Class
