' Lists medical-aid inpatients (gi_yuhyung '05') for the current deR.dbSaup and deR.dbWeibgu in a
' spread sheet, and marks each one with the status and approval number of a matching nmessage4in
' row. The admission button runs frmEDIReady.careAdmission and then calls AdmissionList again, so
' the sheet shows the message rows that call produced. The constructor never calls AdmissionList,
' and both AdmissionList and the button read deR, so the caller must set deR first.
Imports braneTec
Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread

Public Class frmEDICareAdmission
    ''' <summary>
    ''' 의료급여 입원 진료 확인 리스트
    ''' </summary>
    Public Function AdmissionList() As Object
        Dim sprSheet As SheetView
        Dim sSql As String = ""
        Dim sSql1 As String = ""
        Dim dt As DataTable
        Dim dt1 As DataTable
        Dim dr As DataRow
        Dim i As Long = 0
        Dim sMessage As String = ""
        Dim sApproval As String = ""

        sprSheet = sprAdmissionList.Sheets(0)
        With sprSheet
            ' The sheet is cleared before the query, so an empty result leaves a blank sheet and
            ' the function returns False.
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        i = 0
        ' Decryptsql adds a column aliased gijumin, which is read later as the input to
        ' DecryptValue.
        sSql = " SELECT *, " & Decryptsql("gi_jumin", "gijumin") & " FROM gi" & deR.dbGFile & " "
        sSql &= vbCrLf & " WHERE gi_saup = '" & MySqlHelper.EscapeString(deR.dbSaup & "") & "' "
        sSql &= vbCrLf & " AND gi_weibgu = '" & MySqlHelper.EscapeString(deR.dbWeibgu & "") & "' "
        sSql &= vbCrLf & " AND gi_yuhyung = '05' "
        sSql &= vbCrLf & " ORDER BY gi_chart ASC, gi_dup ASC "
        dt = My_SELECT(myCon, sSql, deR.dbGDbName)

        If dt.Rows.Count = 0 Then
            dt = Nothing
            Return False
        End If

        sprSheet = sprAdmissionList.Sheets(0)
        ' Rows are sized once up front, and i fills them in the query's chart/dup order.
        sprSheet.RowCount = dt.Rows.Count

        For Each dr In dt.Rows
            ' These defaults leave the checkbox off and the approval cell blank when no message
            ' row matches.
            sMessage = "0"
            sApproval = ""

            ' Every date field and gi_etc1 (compared to msg4_jabo) must match exactly, and only
            ' gubun 0, 1 or 2 count.
            sSql1 = " SELECT msg4_gubun, msg4_admnumber FROM nmessage4in "
            sSql1 &= " WHERE msg4_saup = '" & MySqlHelper.EscapeString(Trim(dr("gi_saup") & "")) & "' "
            sSql1 &= " AND msg4_weibgu = '" & MySqlHelper.EscapeString(Trim(dr("gi_weibgu") & "")) & "' "
            sSql1 &= " AND msg4_chart = '" & MySqlHelper.EscapeString(Trim(dr("gi_chart") & "")) & "' "
            sSql1 &= " AND msg4_yuhyung = '" & MySqlHelper.EscapeString(Trim(dr("gi_yuhyung") & "")) & "' "
            sSql1 &= " AND msg4_ibymd = '" & MySqlHelper.EscapeString(Trim(dr("gi_ibymd") & "")) & "' "
            sSql1 &= " AND msg4_chymd = '" & MySqlHelper.EscapeString(Trim(dr("gi_chymd") & "")) & "' "
            sSql1 &= " AND msg4_teymd = '" & MySqlHelper.EscapeString(Trim(dr("gi_teymd") & "")) & "' "
            sSql1 &= " AND msg4_jabo = '" & MySqlHelper.EscapeString(Trim(dr("gi_etc1") & "")) & "' "
            sSql1 &= " AND ( msg4_gubun = '0' OR msg4_gubun = '1' OR msg4_gubun = '2' ) "
            dt1 = My_SELECT(myCon, sSql1)
            If dt1.Rows.Count > 0 Then
                ' If several rows match, the first one in result order supplies both values.
                Dim rows() As DataRow = dt1.Select()
                sMessage = Trim(rows(0).Item("msg4_gubun") & "")
                sApproval = Trim(rows(0).Item("msg4_admnumber") & "")
            End If
            dt1 = Nothing

            sprSheet.Cells(i, 0).Value = False
            ' Only gubun "1" ticks the box; "0" and "2" stay unticked but still show their
            ' approval number.
            If Trim(sMessage) = "1" Then sprSheet.Cells(i, 0).Value = True
            sprSheet.Cells(i, 1).Text = Trim(dr("gi_chart") & "")
            sprSheet.Cells(i, 2).Text = Trim(dr("gi_yuhyung") & "")
            sprSheet.Cells(i, 3).Text = Trim(dr("gi_suname") & "")

            Dim sTempJumin As String = DecryptValue(Trim(dr("gijumin") & ""), Trim(dr("gi_enctype") & ""))
            ' For example, a first seven of "0501013" gives Val 501013, which Format pads to
            ' "050101-3", and six asterisks are then appended.
            sprSheet.Cells(i, 4).Text = Format(Val(Strings.Left(sTempJumin, 7)), "000000-0") & "******"

            sprSheet.Cells(i, 5).Text = Dtrim(Trim(dr("gi_ibymd") & ""))
            sprSheet.Cells(i, 6).Text = Dtrim(Trim(dr("gi_chymd") & ""))
            sprSheet.Cells(i, 7).Text = Dtrim(Trim(dr("gi_teymd") & ""))
            sprSheet.Cells(i, 8).Text = Trim(sApproval)
            sprSheet.Cells(i, 9).Text = Trim(dr("gi_etc1") & "")
            i = i + 1
        Next
        sprSheet = Nothing

        dt = Nothing
        Return True
    End Function

    ''' <summary>
    ''' Runs the care confirmation for the listed medical-aid inpatients as the EDI preparation does
    ''' (frmEDIReady.careAdmission, with the same care institution number), then reloads the list.
    ''' </summary>
    Private Sub cmdAdmission_Click(sender As Object, e As EventArgs) Handles cmdAdmission.Click
        Dim Yoyangkiho As String = Trim(WKSREC(deR.dbSaup).Yoyangno)
        ' For dbGubun S or F (any case), SYoyangNo with its hyphens removed is used in place of
        ' Yoyangno.
        If deR.dbGubun.ToUpper = "S" Or deR.dbGubun.ToUpper = "F" Then Yoyangkiho = Replace(Trim(WKSREC(deR.dbSaup).SYoyangNo), "-", "")
        ' The Using block disposes the helper form as soon as careAdmission returns.
        Using f As New frmEDIReady(Nothing) With {.deR = deR}
            f.careAdmission(Yoyangkiho)
        End Using
        AdmissionList()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Public Sub New()

        ' 디자이너에서 이 호출이 필요합니다.
        InitializeComponent()
        SpreadSetCursor(Me)
        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.

    End Sub


    Public deR As DBEntri


End Class
