' Sets up the check form. The constructor keeps the parent frmChungGu, and the rest of the form
' reads its conditions through it. firstSetting prepares the search box, refreshes the lists, runs
' TableCreate for a fixed set of tables and fills the exclusion combo. listRefresh passes the
' shared deR record to the parent's Jogun first, because formSetting and chasuListLoad both read
' deR's fields afterwards.
Imports DevComponents.DotNetBar.Controls

Imports cspModCommon.modCommon
Imports cspModCommon.csCombo
Imports cspModComSpread.modComSpread

Partial Public Class frmCheck
    Inherits DevComponents.DotNetBar.OfficeForm

    Public WithEvents cmbCheckEx As DevComponents.DotNetBar.Controls.ComboBoxEx

    ''' <summary>
    ''' Stores the parent form in _frmChungGu, and listRefresh calls Jogun on it, so this form
    ''' depends on being built through this constructor.
    ''' </summary>
    Public Sub New(frmChungGu As frmChungGu)

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        _frmChungGu = frmChungGu
    End Sub

    ''' <summary>
    ''' Always returns True. The steps run in order: cursor, text selection, list refresh, table
    ''' creation, combo fill.
    ''' </summary>
    Function firstSetting() As Boolean
        SpreadSetCursor(Me)
        ' Text select all
        TxtSelectALL(txtSeek)
        Call listRefresh()


        Call baseTableCreate()

        Call exComboSet()

        firstSetting = True
    End Function

    Private Sub exComboSet()

        cmbCheckEx.Items.Clear()

        ' Each entry pairs a display text with a code value, "0" to "2", which is what callers get
        ' back.
        ItemsAdd(cmbCheckEx, "0 전체", "0")
        ItemsAdd(cmbCheckEx, "1 가정간호만", "1")
        ItemsAdd(cmbCheckEx, "2 가정간호제외", "2")

    End Sub

    ''' <summary>
    ''' Calls TableCreate on the same connection and WSREC.DBDir for each of the eight table names
    ''' listed.
    ''' </summary>
    Private Sub baseTableCreate()

        Call TableCreate(myCon, "", WSREC.DBDir, "nmessage4in")
        Call TableCreate(myCon, "", WSREC.DBDir, "exerrorlist")
        Call TableCreate(myCon, "", WSREC.DBDir, "tr")
        Call TableCreate(myCon, "", WSREC.DBDir, "fixedform")
        Call TableCreate(myCon, "", WSREC.DBDir, "trustlist")
        Call TableCreate(myCon, "", WSREC.DBDir, "trusttreatment")
        Call TableCreate(myCon, "", WSREC.DBDir, "trustdisease")
        Call TableCreate(myCon, "", WSREC.DBDir, "trustmemo")

    End Sub


    Public Sub listRefresh()
        ' deR is handed to the parent's Jogun before formSetting and chasuListLoad read dbWeibgu,
        ' dbYh, dbSaup, dbYm and the other fields.
        _frmChungGu.Jogun(deR)

        Call formSetting()

        Call chasuListLoad(2)

        Call targetListLoad()


    End Sub

    Private Sub formSetting()

        With sprChart.ActiveSheet

            ' For example, dbWeibgu "2" retitles header column 4 as 진료일자 and hides columns 5 and
            ' 6. Any other value shows them with 입원일자.
            If Trim(deR.dbWeibgu) = "2" Then
                .ColumnHeader.Cells(0, 4).Text = "진료일자"
                .ColumnHeader.Columns(5, 6).Visible = False
            Else
                .ColumnHeader.Cells(0, 4).Text = "입원일자"
                .ColumnHeader.Columns(5, 6).Visible = True
            End If

        End With
    End Sub

    ''' <summary>
    ''' Gubun 2 puts the clLock true/false column first, so it becomes column 0, which later gets
    ''' the checkbox cell type.
    ''' </summary>
    Private Sub chasuListLoad(Gubun As Integer)

        Dim ssSql As String = ""
        Dim dt As DataTable
        Dim Saup As String
        With sprChasu.ActiveSheet
            ' The sheet is cleared first because the DataSource is set only when rows come back,
            ' so an empty result shows an empty grid rather than old rows.
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        ' Saup is "1" only when dbYh is "H" and "0" otherwise, and it filters cl_yh.
        Saup = "0" : If deR.dbYh = "H" Then Saup = "1"

        If Gubun = 2 Then
            ssSql = " SELECT CASE WHEN cl_lock =1 THEN true ELSE false END AS clLock, cl_chasu, "
        Else
            ssSql = " SELECT cl_chasu, "
        End If

        ' For example, '05' becomes "05 의료급여". A code outside 04 to 09 matches no WHEN and, with
        ' no ELSE, yields NULL.
        ssSql = ssSql & vbCrLf & " CASE WHEN cl_yuhyung='04' then  concat(cl_yuhyung, ' 건강보험')"
        ssSql = ssSql & vbCrLf & "		    WHEN cl_yuhyung='05' then concat(cl_yuhyung,' 의료급여')"
        ssSql = ssSql & vbCrLf & "			WHEN cl_yuhyung='06' then concat(cl_yuhyung,' 일반')"
        ssSql = ssSql & vbCrLf & "			WHEN cl_yuhyung='07' then concat(cl_yuhyung,' 자보')"
        ssSql = ssSql & vbCrLf & "			WHEN cl_yuhyung='08' then concat(cl_yuhyung,' 산재')"
        ssSql = ssSql & vbCrLf & "			WHEN cl_yuhyung='09' then concat(cl_yuhyung,' 보험100%')"
        ssSql = ssSql & vbCrLf & "	END as yuhyung,"

        ' '0' gives 월단위 and '3' gives "3주차". Any other value, including NULL, falls to 월통합.
        ssSql = ssSql & vbCrLf & "	CASE WHEN cl_week = '0' then '월단위'"
        ssSql = ssSql & vbCrLf & "			WHEN cl_week = '1' then concat(cl_week ,'주차')"
        ssSql = ssSql & vbCrLf & "			WHEN cl_week = '2' then concat(cl_week ,'주차')"
        ssSql = ssSql & vbCrLf & "			WHEN cl_week = '3' then concat(cl_week ,'주차')"
        ssSql = ssSql & vbCrLf & "			WHEN cl_week = '4' then concat(cl_week ,'주차')"
        ssSql = ssSql & vbCrLf & "			WHEN cl_week = '5' then concat(cl_week ,'주차')"
        ssSql = ssSql & vbCrLf & "			WHEN cl_week = '6' then concat(cl_week ,'주차')"
        ssSql = ssSql & vbCrLf & "			ELSE '월통합' "
        ssSql = ssSql & vbCrLf & "	END as week,"

        ' Code '2' is split by cl_etc3: '1' gives 추가청구 and anything else gives 누락청구.
        ssSql = ssSql & vbCrLf & "	CASE WHEN cl_chunggu = '1' then '보완청구' "
        ssSql = ssSql & vbCrLf & "		   WHEN cl_chunggu = '2' AND cl_etc3 = '1' THEN '추가청구' "
        ssSql = ssSql & vbCrLf & "		   WHEN cl_chunggu = '2' AND cl_etc3 <> '1' THEN '누락청구' "
        ssSql = ssSql & vbCrLf & "		   WHEN cl_chunggu = '3' THEN '분리청구' "
        ssSql = ssSql & vbCrLf & "		   WHEN cl_chunggu = '4' THEN '누락청구' "
        ssSql = ssSql & vbCrLf & "		   ELSE '원청구'"
        ssSql = ssSql & vbCrLf & "	END as chunggu,"

        ssSql = ssSql & vbCrLf & "	DATE_FORMAT(cl_symd, '%Y-%m-%d') as symd,"   '결산기간
        ssSql = ssSql & vbCrLf & "	DATE_FORMAT(cl_eymd, '%Y-%m-%d') as eymd,"
        ssSql = ssSql & vbCrLf & "	cl_chungno,cl_jupsuno, DATE_FORMAT(cl_jupsudate, '%Y-%m-%d') as jupsuymd,"
        ssSql = ssSql & vbCrLf & "	cl_inuser, DATE_FORMAT(cl_indate,'%Y-%m-%d %H:%i:%s') as indate, cl_auto,		"
        ssSql = ssSql & vbCrLf & " cl_yuhyung, cl_week, cl_chunggu, cl_gubun" '차수가 숨겨지면서 체크에서 여기서 숨기지만 아래 정렬에서 사용해서 넣어준다.
        ssSql = ssSql & vbCrLf & " FROM chasulist"
        ' Every filter value comes from deR and is passed through SqlText before being joined into
        ' the SQL text.
        ssSql = ssSql & vbCrLf & " WHERE cl_yh = '" & SqlText(Saup) & "' "  '보험사
        ssSql = ssSql & vbCrLf & " AND cl_saup = '" & SqlText(deR.dbSaup) & "' "
        ssSql = ssSql & vbCrLf & " AND cl_ym = '" & SqlText(deR.dbYm) & "' "
        ssSql = ssSql & vbCrLf & " AND cl_weibgu = '" & SqlText(deR.dbWeibgu) & "' " '외래 입원 구분
        ssSql = ssSql & vbCrLf & " AND cl_sde = '" & SqlText(deR.dbSde) & "' "
        ssSql = ssSql & vbCrLf & " AND cl_gubun = '" & SqlText(deR.dbGubun) & "' "
        'cl_chunggu는 0:원청구 1:보완청구 2:추가청구 4:누락청구(원청구와같음)
        'cl_etc3는 추가청구,누락청구 구분이 cl_chunggu 에서 되지않아서 구분만듬
        '추가청구는 1, 누락청구는 0
        ssSql = ssSql & vbCrLf & " AND ( cl_chunggu <= '2' or cl_chunggu <= '9' ) AND cl_etc3 <> '1' "
        ssSql = ssSql & vbCrLf & " AND cl_dc <> '1' " '중지취소 안보이게 처리
        Select Case UCase(deR.dbGubun)
            ' "J 건강보험" "K 산재" 차수출력시 합쳐서 처리
            Case "J", "K"
                ' For J or K, rows sharing chasu, gubun, yuhyung and week collapse into one row,
                ' so those kinds show combined.
                ssSql = ssSql & vbCrLf & " GROUP BY cl_chasu ASC, cl_gubun ASC, cl_yuhyung ASC, cl_week ASC "

        End Select

        ssSql = ssSql & vbCrLf & " ORDER BY cl_chasu ASC, cl_gubun ASC, cl_yuhyung ASC, cl_week ASC "

        Try

            dt = My_SELECT(myCon, ssSql, WSREC.DBDir)

            ' Binding happens only when at least one row returns, and an empty result leaves the
            ' sheet cleared from above.
            If dt.Rows.Count > 0 Then

                sprChasu.Sheets(0).DataSource = dt

                With sprChasu.Sheets(0)

                    ' The checkbox type is applied after binding, because setting DataSource
                    ' rebuilds the columns.
                    .Columns(0).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()

                End With

            End If

        Catch ex As Exception

            ' Any failure, including an SQL error, ends up here and shows the error message.
            Call Msg(ex.Message, MessageBoxButtons.OK, 1, "")


        End Try

    End Sub

End Class
