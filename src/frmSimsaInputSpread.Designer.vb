<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSimsaInputSpread
    Inherits System.Windows.Forms.UserControl

    'UserControl은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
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
        Dim TextCellType51 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType52 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType53 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType54 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType55 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType56 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType57 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType58 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType59 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType60 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType61 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType62 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType63 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType64 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType65 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType66 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType67 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType68 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType69 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType70 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType71 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType72 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType73 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType74 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType75 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType76 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType77 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType78 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType79 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType80 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType81 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType82 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType83 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType84 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NoPrinterPrintInfo10 As FarPoint.Win.Spread.NoPrinterPrintInfo = New FarPoint.Win.Spread.NoPrinterPrintInfo()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSimsaInputSpread))
        Me.sprCode = New FarPoint.Win.Spread.FpSpread()
        Me.sprCode_Sheet1 = New FarPoint.Win.Spread.SheetView()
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
        CType(Me.sprCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCode_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnubSimsa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'sprCode
        '
        Me.sprCode.AccessibleDescription = "sprCode, Sheet1, Row 0, Column 0, "
        Me.sprCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprCode.EditModeReplace = True
        Me.sprCode.Location = New System.Drawing.Point(0, 0)
        Me.sprCode.Name = "sprCode"
        Me.sprCode.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprCode_Sheet1})
        Me.sprCode.Size = New System.Drawing.Size(877, 523)
        Me.sprCode.TabIndex = 14
        '
        'sprCode_Sheet1
        '
        Me.sprCode_Sheet1.Reset()
        Me.sprCode_Sheet1.SheetName = "Sheet1"
        Me.sprCode_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprCode_Sheet1.ColumnCount = 39
        Me.sprCode_Sheet1.RowHeader.ColumnCount = 0
        Me.sprCode_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCode_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprCode_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.sprCode_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "No"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "명칭"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "예"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "단가"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "일투여량"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "D"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "총투"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "1회투약"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "금액"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "면허종류"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "면허번호"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "변경일자"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "위탁구분"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "위탁기관"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "검사일자"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "전산코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "코드구분"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "가산구분"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "급여구분"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "예외구분"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "항"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "목"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "기본항"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "기본목"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "EDI항"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 26).Value = "EDI목"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 27).Value = "서면항"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 28).Value = "서면목"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 29).Value = "금액1"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 30).Value = "금액2"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 31).Value = "상한차액"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 32).Value = "상한가"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 33).Value = "확인코드"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 34).Value = "준용식"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 35).Value = "Seq"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 36).Value = "시작일자"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 37).Value = "종료일자"
        Me.sprCode_Sheet1.ColumnHeader.Cells.Get(0, 38).Value = "적용일자"
        Me.sprCode_Sheet1.ColumnHeader.Rows.Get(0).Height = 29.0!
        Me.sprCode_Sheet1.Columns.Get(0).CellType = TextCellType51
        Me.sprCode_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(0).Label = "No"
        Me.sprCode_Sheet1.Columns.Get(0).Locked = True
        Me.sprCode_Sheet1.Columns.Get(0).Tag = "No"
        Me.sprCode_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(0).Width = 23.0!
        Me.sprCode_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.LightCyan
        Me.sprCode_Sheet1.Columns.Get(1).CellType = TextCellType52
        Me.sprCode_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCode_Sheet1.Columns.Get(1).Label = "코드"
        Me.sprCode_Sheet1.Columns.Get(1).Tag = "코드"
        Me.sprCode_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(1).Width = 65.0!
        Me.sprCode_Sheet1.Columns.Get(2).CellType = TextCellType53
        Me.sprCode_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCode_Sheet1.Columns.Get(2).Label = "명칭"
        Me.sprCode_Sheet1.Columns.Get(2).Locked = True
        Me.sprCode_Sheet1.Columns.Get(2).Tag = "명칭"
        Me.sprCode_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(2).Width = 238.0!
        Me.sprCode_Sheet1.Columns.Get(3).BackColor = System.Drawing.Color.LightCyan
        TextCellType54.MaxLength = 2
        Me.sprCode_Sheet1.Columns.Get(3).CellType = TextCellType54
        Me.sprCode_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(3).Label = "예"
        Me.sprCode_Sheet1.Columns.Get(3).Tag = "예"
        Me.sprCode_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(3).Width = 27.0!
        Me.sprCode_Sheet1.Columns.Get(4).BackColor = System.Drawing.Color.LightCyan
        TextCellType55.MaxLength = 20
        Me.sprCode_Sheet1.Columns.Get(4).CellType = TextCellType55
        Me.sprCode_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCode_Sheet1.Columns.Get(4).Label = "단가"
        Me.sprCode_Sheet1.Columns.Get(4).Locked = False
        Me.sprCode_Sheet1.Columns.Get(4).TabStop = True
        Me.sprCode_Sheet1.Columns.Get(4).Tag = "단가"
        Me.sprCode_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(4).Width = 73.0!
        Me.sprCode_Sheet1.Columns.Get(5).BackColor = System.Drawing.Color.LightCyan
        NumberCellType5.DecimalPlaces = 4
        NumberCellType5.MaximumValue = 9999999.9999R
        NumberCellType5.MinimumValue = 0R
        Me.sprCode_Sheet1.Columns.Get(5).CellType = NumberCellType5
        Me.sprCode_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCode_Sheet1.Columns.Get(5).Label = "일투여량"
        Me.sprCode_Sheet1.Columns.Get(5).Tag = "일투여량"
        Me.sprCode_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(5).Width = 68.0!
        Me.sprCode_Sheet1.Columns.Get(6).BackColor = System.Drawing.Color.LightCyan
        TextCellType56.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.Numeric
        TextCellType56.MaxLength = 3
        Me.sprCode_Sheet1.Columns.Get(6).CellType = TextCellType56
        Me.sprCode_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCode_Sheet1.Columns.Get(6).Label = "D"
        Me.sprCode_Sheet1.Columns.Get(6).Tag = "D"
        Me.sprCode_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(6).Width = 28.0!
        Me.sprCode_Sheet1.Columns.Get(7).BackColor = System.Drawing.Color.LightCyan
        TextCellType57.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.Numeric
        TextCellType57.MaxLength = 3
        Me.sprCode_Sheet1.Columns.Get(7).CellType = TextCellType57
        Me.sprCode_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCode_Sheet1.Columns.Get(7).Label = "총투"
        Me.sprCode_Sheet1.Columns.Get(7).Tag = "총투"
        Me.sprCode_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(7).Width = 38.0!
        Me.sprCode_Sheet1.Columns.Get(8).BackColor = System.Drawing.Color.White
        Me.sprCode_Sheet1.Columns.Get(8).CellType = TextCellType58
        Me.sprCode_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCode_Sheet1.Columns.Get(8).Label = "1회투약"
        Me.sprCode_Sheet1.Columns.Get(8).Locked = True
        Me.sprCode_Sheet1.Columns.Get(8).Tag = "1회투약"
        Me.sprCode_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(8).Width = 67.0!
        Me.sprCode_Sheet1.Columns.Get(9).CellType = TextCellType59
        Me.sprCode_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCode_Sheet1.Columns.Get(9).Label = "금액"
        Me.sprCode_Sheet1.Columns.Get(9).Locked = True
        Me.sprCode_Sheet1.Columns.Get(9).TabStop = True
        Me.sprCode_Sheet1.Columns.Get(9).Tag = "금액"
        Me.sprCode_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(9).Width = 79.0!
        Me.sprCode_Sheet1.Columns.Get(10).CellType = TextCellType60
        Me.sprCode_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(10).Label = "면허종류"
        Me.sprCode_Sheet1.Columns.Get(10).Locked = True
        Me.sprCode_Sheet1.Columns.Get(10).Tag = "면허종류"
        Me.sprCode_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(10).Width = 34.0!
        Me.sprCode_Sheet1.Columns.Get(11).CellType = TextCellType61
        Me.sprCode_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(11).Label = "면허번호"
        Me.sprCode_Sheet1.Columns.Get(11).Locked = True
        Me.sprCode_Sheet1.Columns.Get(11).Tag = "면허번호"
        Me.sprCode_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(12).CellType = TextCellType62
        Me.sprCode_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(12).Label = "변경일자"
        Me.sprCode_Sheet1.Columns.Get(12).Locked = True
        Me.sprCode_Sheet1.Columns.Get(12).Tag = "변경일자"
        Me.sprCode_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(12).Width = 70.0!
        Me.sprCode_Sheet1.Columns.Get(13).CellType = TextCellType63
        Me.sprCode_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(13).Label = "위탁구분"
        Me.sprCode_Sheet1.Columns.Get(13).Locked = True
        Me.sprCode_Sheet1.Columns.Get(13).Tag = "위탁구분"
        Me.sprCode_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(13).Width = 35.0!
        Me.sprCode_Sheet1.Columns.Get(14).CellType = TextCellType64
        Me.sprCode_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(14).Label = "위탁기관"
        Me.sprCode_Sheet1.Columns.Get(14).Locked = True
        Me.sprCode_Sheet1.Columns.Get(14).Tag = "위탁기관"
        Me.sprCode_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(14).Width = 69.0!
        Me.sprCode_Sheet1.Columns.Get(15).CellType = TextCellType65
        Me.sprCode_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(15).Label = "검사일자"
        Me.sprCode_Sheet1.Columns.Get(15).Locked = True
        Me.sprCode_Sheet1.Columns.Get(15).Tag = "검사일자"
        Me.sprCode_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(15).Width = 70.0!
        Me.sprCode_Sheet1.Columns.Get(16).CellType = TextCellType66
        Me.sprCode_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCode_Sheet1.Columns.Get(16).Label = "전산코드"
        Me.sprCode_Sheet1.Columns.Get(16).Locked = True
        Me.sprCode_Sheet1.Columns.Get(16).Tag = "전산코드"
        Me.sprCode_Sheet1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(16).Width = 73.0!
        Me.sprCode_Sheet1.Columns.Get(17).CellType = TextCellType67
        Me.sprCode_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(17).Label = "코드구분"
        Me.sprCode_Sheet1.Columns.Get(17).Locked = True
        Me.sprCode_Sheet1.Columns.Get(17).Tag = "코드구분"
        Me.sprCode_Sheet1.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(17).Width = 33.0!
        Me.sprCode_Sheet1.Columns.Get(18).CellType = TextCellType68
        Me.sprCode_Sheet1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(18).Label = "가산구분"
        Me.sprCode_Sheet1.Columns.Get(18).Locked = True
        Me.sprCode_Sheet1.Columns.Get(18).Tag = "가산구분"
        Me.sprCode_Sheet1.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(18).Width = 33.0!
        Me.sprCode_Sheet1.Columns.Get(19).CellType = TextCellType69
        Me.sprCode_Sheet1.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(19).Label = "급여구분"
        Me.sprCode_Sheet1.Columns.Get(19).Locked = True
        Me.sprCode_Sheet1.Columns.Get(19).Tag = "급여구분"
        Me.sprCode_Sheet1.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(19).Width = 33.0!
        Me.sprCode_Sheet1.Columns.Get(20).CellType = TextCellType70
        Me.sprCode_Sheet1.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(20).Label = "예외구분"
        Me.sprCode_Sheet1.Columns.Get(20).Locked = True
        Me.sprCode_Sheet1.Columns.Get(20).Tag = "예외구분"
        Me.sprCode_Sheet1.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(20).Width = 34.0!
        Me.sprCode_Sheet1.Columns.Get(21).CellType = TextCellType71
        Me.sprCode_Sheet1.Columns.Get(21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(21).Label = "항"
        Me.sprCode_Sheet1.Columns.Get(21).Locked = True
        Me.sprCode_Sheet1.Columns.Get(21).Tag = "항"
        Me.sprCode_Sheet1.Columns.Get(21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(21).Width = 36.0!
        Me.sprCode_Sheet1.Columns.Get(22).CellType = TextCellType72
        Me.sprCode_Sheet1.Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(22).Label = "목"
        Me.sprCode_Sheet1.Columns.Get(22).Locked = True
        Me.sprCode_Sheet1.Columns.Get(22).Tag = "목"
        Me.sprCode_Sheet1.Columns.Get(22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(22).Width = 36.0!
        Me.sprCode_Sheet1.Columns.Get(23).CellType = TextCellType73
        Me.sprCode_Sheet1.Columns.Get(23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(23).Label = "기본항"
        Me.sprCode_Sheet1.Columns.Get(23).Locked = True
        Me.sprCode_Sheet1.Columns.Get(23).Tag = "기본항"
        Me.sprCode_Sheet1.Columns.Get(23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(23).Width = 36.0!
        Me.sprCode_Sheet1.Columns.Get(24).CellType = TextCellType74
        Me.sprCode_Sheet1.Columns.Get(24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(24).Label = "기본목"
        Me.sprCode_Sheet1.Columns.Get(24).Locked = True
        Me.sprCode_Sheet1.Columns.Get(24).Tag = "기본목"
        Me.sprCode_Sheet1.Columns.Get(24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(24).Width = 36.0!
        Me.sprCode_Sheet1.Columns.Get(25).CellType = TextCellType75
        Me.sprCode_Sheet1.Columns.Get(25).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(25).Label = "EDI항"
        Me.sprCode_Sheet1.Columns.Get(25).Locked = True
        Me.sprCode_Sheet1.Columns.Get(25).Tag = "EDI항"
        Me.sprCode_Sheet1.Columns.Get(25).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(25).Width = 36.0!
        Me.sprCode_Sheet1.Columns.Get(26).CellType = TextCellType76
        Me.sprCode_Sheet1.Columns.Get(26).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(26).Label = "EDI목"
        Me.sprCode_Sheet1.Columns.Get(26).Locked = True
        Me.sprCode_Sheet1.Columns.Get(26).Tag = "EDI목"
        Me.sprCode_Sheet1.Columns.Get(26).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(26).Width = 36.0!
        Me.sprCode_Sheet1.Columns.Get(27).CellType = TextCellType77
        Me.sprCode_Sheet1.Columns.Get(27).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(27).Label = "서면항"
        Me.sprCode_Sheet1.Columns.Get(27).Locked = True
        Me.sprCode_Sheet1.Columns.Get(27).Tag = "서면항"
        Me.sprCode_Sheet1.Columns.Get(27).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(27).Width = 36.0!
        Me.sprCode_Sheet1.Columns.Get(28).CellType = TextCellType78
        Me.sprCode_Sheet1.Columns.Get(28).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(28).Label = "서면목"
        Me.sprCode_Sheet1.Columns.Get(28).Locked = True
        Me.sprCode_Sheet1.Columns.Get(28).Tag = "서면목"
        Me.sprCode_Sheet1.Columns.Get(28).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(28).Width = 36.0!
        Me.sprCode_Sheet1.Columns.Get(29).CellType = TextCellType79
        Me.sprCode_Sheet1.Columns.Get(29).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCode_Sheet1.Columns.Get(29).Label = "금액1"
        Me.sprCode_Sheet1.Columns.Get(29).Locked = True
        Me.sprCode_Sheet1.Columns.Get(29).Tag = "금액1"
        Me.sprCode_Sheet1.Columns.Get(29).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(29).Width = 74.0!
        Me.sprCode_Sheet1.Columns.Get(30).CellType = TextCellType80
        Me.sprCode_Sheet1.Columns.Get(30).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprCode_Sheet1.Columns.Get(30).Label = "금액2"
        Me.sprCode_Sheet1.Columns.Get(30).Locked = True
        Me.sprCode_Sheet1.Columns.Get(30).Tag = "금액2"
        Me.sprCode_Sheet1.Columns.Get(30).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(30).Width = 74.0!
        Me.sprCode_Sheet1.Columns.Get(31).CellType = TextCellType81
        Me.sprCode_Sheet1.Columns.Get(31).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(31).Label = "상한차액"
        Me.sprCode_Sheet1.Columns.Get(31).Locked = True
        Me.sprCode_Sheet1.Columns.Get(31).Tag = "상한차액"
        Me.sprCode_Sheet1.Columns.Get(31).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(32).CellType = TextCellType82
        Me.sprCode_Sheet1.Columns.Get(32).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(32).Label = "상한가"
        Me.sprCode_Sheet1.Columns.Get(32).Locked = True
        Me.sprCode_Sheet1.Columns.Get(32).Tag = "상한가"
        Me.sprCode_Sheet1.Columns.Get(32).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(32).Width = 56.0!
        Me.sprCode_Sheet1.Columns.Get(33).CellType = TextCellType83
        Me.sprCode_Sheet1.Columns.Get(33).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCode_Sheet1.Columns.Get(33).Label = "확인코드"
        Me.sprCode_Sheet1.Columns.Get(33).Locked = True
        Me.sprCode_Sheet1.Columns.Get(33).Tag = "확인코드"
        Me.sprCode_Sheet1.Columns.Get(33).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(33).Width = 168.0!
        Me.sprCode_Sheet1.Columns.Get(34).CellType = TextCellType84
        Me.sprCode_Sheet1.Columns.Get(34).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCode_Sheet1.Columns.Get(34).Label = "준용식"
        Me.sprCode_Sheet1.Columns.Get(34).Locked = True
        Me.sprCode_Sheet1.Columns.Get(34).Tag = "준용식"
        Me.sprCode_Sheet1.Columns.Get(34).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(34).Width = 168.0!
        Me.sprCode_Sheet1.Columns.Get(35).CellType = TextCellType13
        Me.sprCode_Sheet1.Columns.Get(35).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(35).Label = "Seq"
        Me.sprCode_Sheet1.Columns.Get(35).Locked = True
        Me.sprCode_Sheet1.Columns.Get(35).Tag = "Seq"
        Me.sprCode_Sheet1.Columns.Get(35).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(35).Width = 43.0!
        Me.sprCode_Sheet1.Columns.Get(36).CellType = TextCellType14
        Me.sprCode_Sheet1.Columns.Get(36).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(36).Label = "시작일자"
        Me.sprCode_Sheet1.Columns.Get(36).Locked = True
        Me.sprCode_Sheet1.Columns.Get(36).Tag = "시작일자"
        Me.sprCode_Sheet1.Columns.Get(36).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(36).Width = 74.0!
        Me.sprCode_Sheet1.Columns.Get(37).CellType = TextCellType1
        Me.sprCode_Sheet1.Columns.Get(37).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(37).Label = "종료일자"
        Me.sprCode_Sheet1.Columns.Get(37).Locked = True
        Me.sprCode_Sheet1.Columns.Get(37).Tag = "종료일자"
        Me.sprCode_Sheet1.Columns.Get(37).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(37).Width = 74.0!
        Me.sprCode_Sheet1.Columns.Get(38).CellType = TextCellType2
        Me.sprCode_Sheet1.Columns.Get(38).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(38).Label = "적용일자"
        Me.sprCode_Sheet1.Columns.Get(38).Locked = True
        Me.sprCode_Sheet1.Columns.Get(38).Tag = "적용일자"
        Me.sprCode_Sheet1.Columns.Get(38).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCode_Sheet1.Columns.Get(38).Width = 70.0!
        Me.sprCode_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCode_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprCode_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprCode_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprCode_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.LightGray, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        NoPrinterPrintInfo10.Bounds = New System.Drawing.Rectangle(0, 0, 816, 11)
        NoPrinterPrintInfo10.HardMarginX = 0!
        NoPrinterPrintInfo10.HardMarginY = 0!
        NoPrinterPrintInfo10.SupportColor = True
        Me.sprCode_Sheet1.PrintInfo.NoPrinterSetting = NoPrinterPrintInfo10
        Me.sprCode_Sheet1.PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
        Me.sprCode_Sheet1.PrintInfo.PdfSecurity = Nothing
        Me.sprCode_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprCode_Sheet1.Rows.Get(6).Height = 23.0!
        Me.sprCode_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'mnubSimsa
        '
        Me.mnubSimsa.AntiAlias = True
        Me.mnubSimsa.Font = New System.Drawing.Font("맑은 고딕", 9.0!)
        Me.mnubSimsa.IsMaximized = False
        Me.mnubSimsa.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuMenu})
        Me.mnubSimsa.Location = New System.Drawing.Point(377, 248)
        Me.mnubSimsa.Name = "mnubSimsa"
        Me.mnubSimsa.Size = New System.Drawing.Size(122, 27)
        Me.mnubSimsa.Stretch = True
        Me.mnubSimsa.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.mnubSimsa.TabIndex = 214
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
        'frmSimsaInputSpread
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(877, 523)
        Me.Controls.Add(Me.mnubSimsa)
        Me.Controls.Add(Me.sprCode)
        Me.Name = "frmSimsaInputSpread"
        CType(Me.sprCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCode_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnubSimsa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents sprCode As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprCode_Sheet1 As FarPoint.Win.Spread.SheetView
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
End Class
