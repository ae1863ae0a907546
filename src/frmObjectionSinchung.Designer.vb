Partial Class frmObjectionSinchung

    'NOTE: The following procedure is required by the Windows Form Designer
    ' Sheet 0 is the objection form (op), sheet 1 the re-review adjustment claim form (resimsa). The
    ' code finds cells by Tag ("문서번호", "사업자", "순번", "기준" ...), row header ("내역위", "내역아래") and column
    ' name ("순번", "I항" ...).
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Pnl1 = New DevComponents.DotNetBar.PanelEx()
        Me.BtnSave = New DevComponents.DotNetBar.ButtonX()
        Me.BtnDel = New DevComponents.DotNetBar.ButtonX()
        Me.BtnPrint = New DevComponents.DotNetBar.ButtonX()
        Me.BtnPrinter = New DevComponents.DotNetBar.ButtonX()
        Me.BtnClear = New DevComponents.DotNetBar.ButtonX()
        Me.BtnExit = New DevComponents.DotNetBar.ButtonX()
        Me.Pnl2 = New DevComponents.DotNetBar.PanelEx()
        Me.LblSearch = New DevComponents.DotNetBar.LabelX()
        Me.ComType = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ComboItem1 = New DevComponents.Editors.ComboItem()
        Me.ComboItem2 = New DevComponents.Editors.ComboItem()
        Me.ComboItem3 = New DevComponents.Editors.ComboItem()
        Me.ComboItem4 = New DevComponents.Editors.ComboItem()
        Me.ComboItem5 = New DevComponents.Editors.ComboItem()
        Me.TxtType = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.BtnType = New DevComponents.DotNetBar.ButtonX()
        Me.SprReq = New FarPoint.Win.Spread.FpSpread()
        Me.SprReq_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.PnlReq = New DevComponents.DotNetBar.PanelEx()
        Me.LblSeolmyung = New DevComponents.DotNetBar.LabelX()
        Me.TxtCode = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TxtReq = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Spr = New FarPoint.Win.Spread.FpSpread()
        Me.Spr_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Spr_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.줄삭제ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.모두삭제ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Pnl1.SuspendLayout()
        Me.Pnl2.SuspendLayout()
        Me.PnlReq.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pnl1 (button row)
        '
        Me.Pnl1.Controls.Add(Me.BtnExit)
        Me.Pnl1.Controls.Add(Me.BtnClear)
        Me.Pnl1.Controls.Add(Me.BtnPrinter)
        Me.Pnl1.Controls.Add(Me.BtnPrint)
        Me.Pnl1.Controls.Add(Me.BtnDel)
        Me.Pnl1.Controls.Add(Me.BtnSave)
        Me.Pnl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pnl1.Location = New System.Drawing.Point(0, 0)
        Me.Pnl1.Name = "Pnl1"
        Me.Pnl1.Size = New System.Drawing.Size(1400, 44)
        Me.Pnl1.TabIndex = 0
        '
        Me.BtnSave.Location = New System.Drawing.Point(8, 8)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(80, 28)
        Me.BtnSave.TabIndex = 0
        Me.BtnSave.Text = "저장"
        '
        Me.BtnDel.Location = New System.Drawing.Point(94, 8)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(80, 28)
        Me.BtnDel.TabIndex = 1
        Me.BtnDel.Text = "삭제"
        '
        Me.BtnPrint.Location = New System.Drawing.Point(180, 8)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(80, 28)
        Me.BtnPrint.TabIndex = 2
        Me.BtnPrint.Text = "출력"
        '
        Me.BtnPrinter.Location = New System.Drawing.Point(266, 8)
        Me.BtnPrinter.Name = "BtnPrinter"
        Me.BtnPrinter.Size = New System.Drawing.Size(100, 28)
        Me.BtnPrinter.TabIndex = 3
        Me.BtnPrinter.Text = "프린터 선택"
        '
        Me.BtnClear.Location = New System.Drawing.Point(372, 8)
        Me.BtnClear.Name = "BtnClear"
        Me.BtnClear.Size = New System.Drawing.Size(80, 28)
        Me.BtnClear.TabIndex = 4
        Me.BtnClear.Text = "취소"
        '
        Me.BtnExit.Location = New System.Drawing.Point(458, 8)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(80, 28)
        Me.BtnExit.TabIndex = 5
        Me.BtnExit.Text = "닫기"
        '
        'Pnl2 (document list and search)
        '
        Me.Pnl2.Controls.Add(Me.SprReq)
        Me.Pnl2.Controls.Add(Me.BtnType)
        Me.Pnl2.Controls.Add(Me.TxtType)
        Me.Pnl2.Controls.Add(Me.ComType)
        Me.Pnl2.Controls.Add(Me.LblSearch)
        Me.Pnl2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Pnl2.Location = New System.Drawing.Point(0, 44)
        Me.Pnl2.Name = "Pnl2"
        Me.Pnl2.Size = New System.Drawing.Size(340, 756)
        Me.Pnl2.TabIndex = 1
        '
        Me.LblSearch.Location = New System.Drawing.Point(6, 8)
        Me.LblSearch.Name = "LblSearch"
        Me.LblSearch.Size = New System.Drawing.Size(40, 23)
        Me.LblSearch.TabIndex = 0
        Me.LblSearch.Text = "검색"
        '
        Me.ComboItem1.Text = "문서번호"
        Me.ComboItem2.Text = "접수번호"
        Me.ComboItem3.Text = "묶음번호"
        Me.ComboItem4.Text = "심사차수"
        Me.ComboItem5.Text = "통보일자"
        Me.ComType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComType.Items.AddRange(New Object() {Me.ComboItem1, Me.ComboItem2, Me.ComboItem3, Me.ComboItem4, Me.ComboItem5})
        Me.ComType.Location = New System.Drawing.Point(50, 8)
        Me.ComType.Name = "ComType"
        Me.ComType.Size = New System.Drawing.Size(90, 23)
        Me.ComType.TabIndex = 1
        '
        Me.TxtType.Location = New System.Drawing.Point(146, 8)
        Me.TxtType.Name = "TxtType"
        Me.TxtType.Size = New System.Drawing.Size(120, 23)
        Me.TxtType.TabIndex = 2
        '
        Me.BtnType.Location = New System.Drawing.Point(272, 7)
        Me.BtnType.Name = "BtnType"
        Me.BtnType.Size = New System.Drawing.Size(60, 25)
        Me.BtnType.TabIndex = 3
        Me.BtnType.Text = "조회"
        '
        'SprReq: document number, receipt number, batch number, review round, notice date (DataQuery
        ' uses column numbers)
        '
        Me.SprReq.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SprReq.Location = New System.Drawing.Point(4, 40)
        Me.SprReq.Name = "SprReq"
        Me.SprReq.Size = New System.Drawing.Size(332, 712)
        Me.SprReq.TabIndex = 4
        Me.SprReq.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SprReq_Sheet1})
        Me.SprReq_Sheet1.SheetName = "문서목록"
        Me.SprReq_Sheet1.ColumnCount = 5
        Me.SprReq_Sheet1.RowCount = 0
        Me.SprReq_Sheet1.RowHeader.Visible = False
        Me.SprReq_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.SprReq_Sheet1.Columns.Get(0).Label = "문서번호"
        Me.SprReq_Sheet1.Columns.Get(0).Width = 70
        Me.SprReq_Sheet1.Columns.Get(1).Label = "접수번호"
        Me.SprReq_Sheet1.Columns.Get(1).Width = 70
        Me.SprReq_Sheet1.Columns.Get(2).Label = "묶음번호"
        Me.SprReq_Sheet1.Columns.Get(2).Width = 60
        Me.SprReq_Sheet1.Columns.Get(3).Label = "심사차수"
        Me.SprReq_Sheet1.Columns.Get(3).Width = 50
        Me.SprReq_Sheet1.Columns.Get(4).Label = "통보일자"
        Me.SprReq_Sheet1.Columns.Get(4).Width = 70
        '
        'PnlReq (description)
        '
        Me.PnlReq.Controls.Add(Me.TxtReq)
        Me.PnlReq.Controls.Add(Me.TxtCode)
        Me.PnlReq.Controls.Add(Me.LblSeolmyung)
        Me.PnlReq.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnlReq.Location = New System.Drawing.Point(340, 740)
        Me.PnlReq.Name = "PnlReq"
        Me.PnlReq.Size = New System.Drawing.Size(1060, 60)
        Me.PnlReq.TabIndex = 3
        '
        Me.LblSeolmyung.Location = New System.Drawing.Point(6, 6)
        Me.LblSeolmyung.Name = "LblSeolmyung"
        Me.LblSeolmyung.Size = New System.Drawing.Size(50, 23)
        Me.LblSeolmyung.TabIndex = 0
        Me.LblSeolmyung.Text = "설명"
        '
        Me.TxtCode.Location = New System.Drawing.Point(6, 32)
        Me.TxtCode.Name = "TxtCode"
        Me.TxtCode.Size = New System.Drawing.Size(50, 23)
        Me.TxtCode.TabIndex = 1
        '
        Me.TxtReq.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TxtReq.Location = New System.Drawing.Point(62, 6)
        Me.TxtReq.Multiline = True
        Me.TxtReq.Name = "TxtReq"
        Me.TxtReq.Size = New System.Drawing.Size(992, 48)
        Me.TxtReq.TabIndex = 2
        Me.TxtReq.Text = "사유 칸은 여러 줄을 입력할 수 있으며, 마지막 줄에 입력하면 줄이 자동으로 추가됩니다. (오른쪽 단추: 줄삭제/모두삭제)"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.줄삭제ToolStripMenuItem, Me.모두삭제ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(123, 48)
        Me.줄삭제ToolStripMenuItem.Name = "줄삭제ToolStripMenuItem"
        Me.줄삭제ToolStripMenuItem.Text = "줄삭제"
        Me.모두삭제ToolStripMenuItem.Name = "모두삭제ToolStripMenuItem"
        Me.모두삭제ToolStripMenuItem.Text = "모두삭제"
        '
        'Spr
        '
        Me.Spr.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Spr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Spr.Location = New System.Drawing.Point(340, 44)
        Me.Spr.Name = "Spr"
        Me.Spr.Size = New System.Drawing.Size(1060, 696)
        Me.Spr.TabIndex = 2
        Me.Spr.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.Spr_Sheet1, Me.Spr_Sheet2})
        '
        'Spr_Sheet1: objection form (column 0 number, 1 statement serial number, 2-4 patient name,
        '            5-6 treatment kind, 7 item 1, 8 item 2, 9-20 reason, 21 attachments, 22 line
        '            number, 23 issue number)
        '
        Dim chkDansun As New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim chkMedical As New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        With Me.Spr_Sheet1
            .SheetName = "이의신청서"
            .ColumnCount = 24
            .RowCount = 15
            .ColumnHeader.Visible = False
            .RowHeader.Visible = False
            .Columns.Get(0).Width = 40
            .Columns.Get(1).Width = 90
            For c As Integer = 2 To 6
                .Columns.Get(c).Width = 34
            Next
            .Columns.Get(7).Width = 80
            .Columns.Get(8).Width = 80
            For c As Integer = 9 To 20
                .Columns.Get(c).Width = 34
            Next
            .Columns.Get(21).Width = 60
            .Columns.Get(22).Width = 50
            .Columns.Get(23).Width = 60
            .Rows.Get(0).Height = 40
            .Cells.Get(0, 0).Value = "이  의  신  청  서"
            .Cells.Get(0, 0).Font = New System.Drawing.Font("돋움", 16.0!, System.Drawing.FontStyle.Bold)
            .Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .AddSpanCell(0, 0, 1, 24)
            .Cells.Get(1, 0).Value = "문서번호"
            .AddSpanCell(1, 0, 1, 2)
            .Cells.Get(1, 2).Tag = "문서번호"
            .AddSpanCell(1, 2, 1, 4)
            .Cells.Get(1, 6).Value = "사업자"
            .AddSpanCell(1, 6, 1, 2)
            .Cells.Get(1, 8).Tag = "사업자"
            .AddSpanCell(1, 8, 1, 4)
            .Cells.Get(1, 12).Value = "진료분야"
            .AddSpanCell(1, 12, 1, 2)
            .Cells.Get(1, 14).Tag = "진료분야"
            .AddSpanCell(1, 14, 1, 10)
            .Cells.Get(2, 0).Value = "명칭"
            .AddSpanCell(2, 0, 1, 2)
            .Cells.Get(2, 2).Tag = "명칭"
            .AddSpanCell(2, 2, 1, 10)
            .Cells.Get(2, 12).Value = "접수번호"
            .AddSpanCell(2, 12, 1, 2)
            .Cells.Get(2, 14).Tag = "접수번호"
            .AddSpanCell(2, 14, 1, 5)
            .Cells.Get(2, 19).Value = "분류"
            .Cells.Get(2, 20).Tag = "단순심사"
            .Cells.Get(2, 20).CellType = chkDansun
            .Cells.Get(2, 21).Value = "1. 단순심사"
            .AddSpanCell(2, 21, 1, 3)
            .Cells.Get(3, 0).Value = "기호"
            .AddSpanCell(3, 0, 1, 2)
            .Cells.Get(3, 2).Tag = "기호"
            .AddSpanCell(3, 2, 1, 10)
            .Cells.Get(3, 12).Value = "묶음번호"
            .AddSpanCell(3, 12, 1, 2)
            .Cells.Get(3, 14).Tag = "묶음번호"
            .AddSpanCell(3, 14, 1, 5)
            .Cells.Get(3, 20).Tag = "의학적심사"
            .Cells.Get(3, 20).CellType = chkMedical
            .Cells.Get(3, 21).Value = "2. 의학적심사"
            .AddSpanCell(3, 21, 1, 3)
            .Cells.Get(4, 0).Value = "이의신청 건수총계"
            .AddSpanCell(4, 0, 1, 2)
            .Cells.Get(4, 2).Tag = "이의신청건수총계"
            .AddSpanCell(4, 2, 1, 10)
            .Cells.Get(4, 12).Value = "심사차수"
            .AddSpanCell(4, 12, 1, 2)
            .Cells.Get(4, 14).Tag = "심사차수"
            .AddSpanCell(4, 14, 1, 5)
            .Cells.Get(5, 0).Value = "이의신청 비용총계"
            .AddSpanCell(5, 0, 1, 2)
            .Cells.Get(5, 2).Tag = "이의신청비용총계"
            .AddSpanCell(5, 2, 1, 10)
            .Cells.Get(5, 12).Value = "통보일자"
            .AddSpanCell(5, 12, 1, 2)
            .Cells.Get(5, 14).Tag = "통보일자"
            .AddSpanCell(5, 14, 1, 5)
            ' Two detail header rows: the number row and the item 1/item 2 row. Details run from
            ' number + 2 down to above the base row.
            .Cells.Get(6, 0).Value = "순번"
            .Cells.Get(6, 0).Tag = "순번"
            .AddSpanCell(6, 0, 2, 1)
            .Cells.Get(6, 1).Value = "명세서일련번호"
            .AddSpanCell(6, 1, 2, 1)
            .Cells.Get(6, 2).Value = "수진자명"
            .AddSpanCell(6, 2, 2, 3)
            .Cells.Get(6, 5).Value = "진료구분"
            .AddSpanCell(6, 5, 2, 2)
            .Cells.Get(6, 7).Value = "이의신청금액"
            .AddSpanCell(6, 7, 1, 2)
            .Cells.Get(6, 9).Value = "이의신청 사유 및 내역"
            .AddSpanCell(6, 9, 2, 12)
            .Cells.Get(6, 21).Value = "첨부서류"
            .AddSpanCell(6, 21, 2, 1)
            .Cells.Get(6, 22).Value = "줄번호"
            .AddSpanCell(6, 22, 2, 1)
            .Cells.Get(6, 23).Value = "교부번호"
            .AddSpanCell(6, 23, 2, 1)
            .Cells.Get(7, 7).Value = "1항"
            .Cells.Get(7, 7).Tag = "1항"
            .Cells.Get(7, 8).Value = "2항"
            .Cells.Get(7, 8).Tag = "2항"
            For c As Integer = 0 To 23
                .Cells.Get(6, c).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                .Cells.Get(7, c).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            Next
            .Cells.Get(8, 0).Value = "국민건강보험법 제76조 제2항 및 동법시행규칙 제43조의 규정에 의하여 위와 같이 심사평가원의 처분에 대하여 이의신청합니다."
            .Cells.Get(8, 0).Tag = "기준"
            .AddSpanCell(8, 0, 1, 24)
            .Cells.Get(9, 0).Value = "발행일자"
            .AddSpanCell(9, 0, 1, 2)
            .Cells.Get(9, 2).Tag = "년"
            .AddSpanCell(9, 2, 1, 2)
            .Cells.Get(9, 4).Value = "년"
            .Cells.Get(9, 5).Tag = "월"
            .Cells.Get(9, 6).Value = "월"
            .Cells.Get(9, 7).Tag = "일"
            .Cells.Get(9, 8).Value = "일"
            .Cells.Get(10, 0).Value = "신청인"
            .AddSpanCell(10, 0, 1, 2)
            .Cells.Get(10, 2).Tag = "신청인"
            .AddSpanCell(10, 2, 1, 7)
            .Cells.Get(10, 9).Value = "(서명 또는 인)"
            .AddSpanCell(10, 9, 1, 4)
            .Cells.Get(11, 0).Value = "전화번호"
            .AddSpanCell(11, 0, 1, 2)
            .Cells.Get(11, 2).Tag = "전화번호"
            .AddSpanCell(11, 2, 1, 7)
            .Cells.Get(12, 0).Value = "주소"
            .AddSpanCell(12, 0, 1, 2)
            .Cells.Get(12, 2).Tag = "주소"
            .AddSpanCell(12, 2, 1, 19)
            .Cells.Get(13, 0).Value = "건강보험심사평가원 이의신청위원회 귀하"
            .AddSpanCell(13, 0, 1, 12)
            .Cells.Get(14, 0).Value = "첨부서류: 1.심사결과통보서  2.진료기록부  3.X-ray Film  4.검사결과지  5.기타"
            .AddSpanCell(14, 0, 1, 24)
        End With
        '
        'Spr_Sheet2: re-review adjustment claim form (column 0 number, 1 statement serial number,
        '            2-4 patient name, 5-6 treatment kind, 7 item I, 8 item II, 9 line number, 10
        '            adjustment reason, 11-24 reason, 25 attachments)
        '
        Dim chkDansun2 As New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim chkMedical2 As New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        With Me.Spr_Sheet2
            .SheetName = "재심사조정청구서"
            .ColumnCount = 26
            .RowCount = 15
            .ColumnHeader.Visible = False
            .RowHeader.Visible = False
            .Columns.Get(0).Label = "순번"
            .Columns.Get(0).Width = 40
            .Columns.Get(1).Label = "명세서일련번호"
            .Columns.Get(1).Width = 90
            .Columns.Get(2).Label = "수진자명"
            .Columns.Get(5).Label = "진료구분"
            For c As Integer = 2 To 6
                .Columns.Get(c).Width = 34
            Next
            .Columns.Get(7).Label = "I항"
            .Columns.Get(7).Width = 80
            .Columns.Get(8).Label = "II항"
            .Columns.Get(8).Width = 80
            .Columns.Get(9).Label = "줄번호"
            .Columns.Get(9).Width = 50
            .Columns.Get(10).Label = "조정사유"
            .Columns.Get(10).Width = 60
            .Columns.Get(11).Label = "사유"
            For c As Integer = 11 To 24
                .Columns.Get(c).Width = 30
            Next
            .Columns.Get(25).Label = "첨부서류"
            .Columns.Get(25).Width = 60
            .Rows.Get(0).Height = 40
            .Cells.Get(0, 0).Value = "재 심 사 조 정 청 구 서"
            .Cells.Get(0, 0).Font = New System.Drawing.Font("돋움", 16.0!, System.Drawing.FontStyle.Bold)
            .Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .AddSpanCell(0, 0, 1, 26)
            .Cells.Get(1, 0).Value = "문서번호"
            .AddSpanCell(1, 0, 1, 2)
            .Cells.Get(1, 2).Tag = "문서번호"
            .AddSpanCell(1, 2, 1, 5)
            .Cells.Get(1, 7).Value = "사업자"
            .Cells.Get(1, 8).Tag = "사업자"
            .AddSpanCell(1, 8, 1, 3)
            .Cells.Get(1, 11).Value = "진료분야"
            .AddSpanCell(1, 11, 1, 3)
            .Cells.Get(1, 14).Tag = "진료분야"
            .AddSpanCell(1, 14, 1, 12)
            .Cells.Get(2, 0).Value = "명칭"
            .AddSpanCell(2, 0, 1, 2)
            .Cells.Get(2, 2).Tag = "명칭"
            .AddSpanCell(2, 2, 1, 9)
            .Cells.Get(2, 11).Value = "접수번호"
            .AddSpanCell(2, 11, 1, 3)
            .Cells.Get(2, 14).Tag = "접수번호"
            .AddSpanCell(2, 14, 1, 5)
            .Cells.Get(2, 19).Tag = "단순심사"
            .Cells.Get(2, 19).CellType = chkDansun2
            .Cells.Get(2, 20).Value = "단순심사"
            .AddSpanCell(2, 20, 1, 3)
            .Cells.Get(3, 0).Value = "기호"
            .AddSpanCell(3, 0, 1, 2)
            .Cells.Get(3, 2).Tag = "기호"
            .AddSpanCell(3, 2, 1, 9)
            .Cells.Get(3, 11).Value = "묶음번호"
            .AddSpanCell(3, 11, 1, 3)
            .Cells.Get(3, 14).Tag = "묶음번호"
            .AddSpanCell(3, 14, 1, 5)
            .Cells.Get(3, 19).Tag = "의학적심사"
            .Cells.Get(3, 19).CellType = chkMedical2
            .Cells.Get(3, 20).Value = "의학적심사"
            .AddSpanCell(3, 20, 1, 3)
            .Cells.Get(4, 0).Value = "심사차수"
            .AddSpanCell(4, 0, 1, 2)
            .Cells.Get(4, 2).Tag = "심사차수"
            .AddSpanCell(4, 2, 1, 9)
            .Cells.Get(4, 11).Value = "통보일자"
            .AddSpanCell(4, 11, 1, 3)
            .Cells.Get(4, 14).Tag = "통보일자"
            .AddSpanCell(4, 14, 1, 5)
            ' Detail header: the number row + the row with row header "내역위". Details run below it
            ' down to above the "내역아래" (base) row.
            .Cells.Get(6, 0).Value = "순번"
            .Cells.Get(6, 0).Tag = "순번"
            .AddSpanCell(6, 0, 2, 1)
            .Cells.Get(6, 1).Value = "명세서일련번호"
            .AddSpanCell(6, 1, 2, 1)
            .Cells.Get(6, 2).Value = "수진자명"
            .AddSpanCell(6, 2, 2, 3)
            .Cells.Get(6, 5).Value = "진료구분"
            .AddSpanCell(6, 5, 2, 2)
            .Cells.Get(6, 7).Value = "재심사조정청구금액"
            .AddSpanCell(6, 7, 1, 2)
            .Cells.Get(6, 9).Value = "줄번호"
            .AddSpanCell(6, 9, 2, 1)
            .Cells.Get(6, 10).Value = "조정사유"
            .AddSpanCell(6, 10, 2, 1)
            .Cells.Get(6, 11).Value = "재심사조정청구 사유"
            .AddSpanCell(6, 11, 2, 14)
            .Cells.Get(6, 25).Value = "첨부서류"
            .AddSpanCell(6, 25, 2, 1)
            .Cells.Get(7, 7).Value = "I항"
            .Cells.Get(7, 8).Value = "II항"
            For c As Integer = 0 To 25
                .Cells.Get(6, c).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                .Cells.Get(7, c).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            Next
            .Rows.Get(7).Label = "내역위"
            .Rows.Get(8).Label = "내역아래"
            .Cells.Get(8, 0).Value = "위와 같이 심사평가원의 처분에 대하여 재심사조정을 청구합니다."
            .Cells.Get(8, 0).Tag = "기준"
            .AddSpanCell(8, 0, 1, 26)
            .Cells.Get(9, 0).Value = "건수총계"
            .AddSpanCell(9, 0, 1, 2)
            .Cells.Get(9, 2).Tag = "건수"
            .AddSpanCell(9, 2, 1, 5)
            .Cells.Get(9, 7).Value = "비용총계"
            .Cells.Get(9, 8).Tag = "총액"
            .AddSpanCell(9, 8, 1, 3)
            .Cells.Get(10, 0).Value = "발행일자"
            .AddSpanCell(10, 0, 1, 2)
            .Cells.Get(10, 2).Tag = "년"
            .AddSpanCell(10, 2, 1, 2)
            .Cells.Get(10, 4).Value = "년"
            .Cells.Get(10, 5).Tag = "월"
            .Cells.Get(10, 6).Value = "월"
            .Cells.Get(10, 7).Tag = "일"
            .Cells.Get(10, 8).Value = "일"
            .Cells.Get(11, 0).Value = "신청인"
            .AddSpanCell(11, 0, 1, 2)
            .Cells.Get(11, 2).Tag = "신청인"
            .AddSpanCell(11, 2, 1, 7)
            .Cells.Get(11, 9).Value = "(서명 또는 인)"
            .AddSpanCell(11, 9, 1, 4)
            .Cells.Get(12, 0).Value = "전화번호"
            .AddSpanCell(12, 0, 1, 2)
            .Cells.Get(12, 2).Tag = "전화번호"
            .AddSpanCell(12, 2, 1, 7)
            .Cells.Get(13, 0).Value = "주소"
            .AddSpanCell(13, 0, 1, 2)
            .Cells.Get(13, 2).Tag = "주소"
            .AddSpanCell(13, 2, 1, 20)
            .Cells.Get(14, 0).Value = "건강보험심사평가원장 귀하"
            .AddSpanCell(14, 0, 1, 12)
        End With
        '
        'frmObjectionSinchung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1400, 800)
        Me.Controls.Add(Me.Spr)
        Me.Controls.Add(Me.PnlReq)
        Me.Controls.Add(Me.Pnl2)
        Me.Controls.Add(Me.Pnl1)
        Me.Name = "frmObjectionSinchung"
        Me.Text = "이의신청서 / 재심사조정청구서"
        Me.Pnl1.ResumeLayout(False)
        Me.Pnl2.ResumeLayout(False)
        Me.PnlReq.ResumeLayout(False)
        Me.PnlReq.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
