Imports cspModCommon.modCommon
Imports cspChungGu.modChunggu

''' <summary>
''' Dialog that loads one gi record's amounts, lets the user enter a received amount, and writes it
''' back as the new gi_bon while adjusting the matching gt total. deR and gData must be set, and
''' exchangeLoad must return True, before the form is shown.
''' </summary>
Public Class frmChungExchange
    Public MainForm As Object
    ''' <summary>
    ''' Set True only after exChanging has run from the OK button, so the caller can tell whether
    ''' the data was updated or the form was simply closed.
    ''' </summary>
    Public exChanged As Boolean
    ''' <summary>
    ''' Filled by exchangeLoad from the loaded row and used by exChanging as gt row keys, so
    ''' exchangeLoad must run first.
    ''' </summary>
    Private giSutak As String
    Private giSaupkiho As String

    Public deR As DBEntri
    Public gData As GumData
    '----------------------------------------------------
    ' Function     : exchangeLoad() As Boolean
    ' Description  : 1.사용된 본인부담금 소스 
    '                2.변경할 소스입력
    '----------------------------------------------------
    Public Function exchangeLoad() As Boolean

        ' The table name is "gi" followed by deR.dbGFile. The filter keys on week, saup, weibgu,
        ' chart, yuhyung, ackgubun and dup, and exChanging repeats the same key.
        Dim strSql = " SELECT * FROM gi" & deR.dbGFile & " "
        strSql = strSql & vbCrLf & " WHERE gi_week = @week "
        strSql = strSql & vbCrLf & " AND gi_saup = '" & deR.dbSaup & "' "
        strSql = strSql & vbCrLf & " AND gi_weibgu = '" & deR.dbWeibgu & "' "
        strSql = strSql & vbCrLf & " AND gi_chart = '" & gData.Chart & "' "
        strSql = strSql & vbCrLf & " AND gi_yuhyung = '" & gData.Yuhyung & "' "
        strSql = strSql & vbCrLf & " AND gi_ackgubun = '" & gData.ackGubun & "' "
        strSql = strSql & vbCrLf & " AND gi_dup =  " & gData.giDup & "  "

        ' Only the week value goes in through the anonymous object matching @week. The other
        ' filters are concatenated into the SQL text.
        Dim DtB As DataTable = My_SELECT(myCon, strSql, deR.dbGDbName, New With {.week = deR.dbWeek})

        ' With no matching row the method returns False and leaves the text boxes unchanged.
        If DtB.Rows.Count = 0 Then
            DtB = Nothing
            Return False
        Else

            ' Only the first row is read. Any further rows with the same key are ignored.
            Dim rows() As DataRow = DtB.Select()

            ' A zero gi_bon returns False, since there is no own-payment amount to change.
            If rows(0).Item("gi_bon") = 0 Then
                DtB = Nothing
                Return False
            Else

                exchangeLoad = True

                ' Appending "" turns a DBNull value into an empty string before Trim.
                giSutak = Trim(rows(0).Item("gi_sutak") & "")
                giSaupkiho = Trim(rows(0).Item("gi_saupkiho") & "")

                ' This is a string comparison, so a yuhyung of "03" forces giSaupkiho to "0",
                ' while "05" or "07" keeps the stored value.
                If Trim(gData.Yuhyung) < "05" Then
                    giSaupkiho = "0"
                End If

                ' Val then "#,0" shows whole numbers with grouping, for example 1234567 becomes
                ' "1,234,567".
                txtSChong.Text = Format(Val(rows(0).Item("gi_schong")), "#,0")
                txtChong.Text = Format(Val(rows(0).Item("gi_chong")), "#,0")
                txtChung.Text = Format(Val(rows(0).Item("gi_chung")), "#,0")
                txtJang.Text = Format(Val(rows(0).Item("gi_jangkikum")), "#,0")
                txtSang.Text = Format(Val(rows(0).Item("gi_daebulkum")), "#,0")
                txtBon.Text = Format(Val(rows(0).Item("gi_bon")), "#,0")

                DtB = Nothing
                ' The received amount starts at 0, so the OK button rejects it until the user
                ' types a positive amount.
                txtSunap.Text = 0

            End If
        End If

    End Function

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Dim bonKumak As Double = 0
        Dim sunapKumak As Double = 0
        Dim slingKumak As Double = 0  '상한초과금

        ' Text that is not numeric leaves the amount at 0 instead of raising an error.
        If IsNumeric(txtBon.Text) Then bonKumak = CDbl(txtBon.Text)
        If IsNumeric(txtSang.Text) Then slingKumak = CDbl(txtSang.Text)
        If IsNumeric(txtSunap.Text) Then sunapKumak = CDbl(txtSunap.Text)

        If sunapKumak <= 0 Then
            Msg("수납된 금액을 입력하셔야 변경할 수 있습니다.!!", vbOKOnly)
            Exit Sub
        End If

        If sunapKumak > bonKumak Then
            Msg("수납된 금액이 본인일부부담보다 큽니다.!!", vbOKOnly)
            Exit Sub
        End If

        ' With bon 50,000 and sang 20,000, anything above 30,000 is rejected. This check is
        ' tighter than the one above whenever sang is positive.
        If sunapKumak > bonKumak - slingKumak Then
            Msg("수납된 금액이 본인일부부담과 상한초과금의 차액보다 큽니다.!!", vbOKOnly)
            Exit Sub
        End If

        ' The database is changed before the flag is set and the form is closed.
        exChanging(bonKumak, sunapKumak)
        exChanged = True

        Me.Close()

    End Sub

    ''' <summary>
    ''' Sets gi_bon to the received amount, then subtracts the removed part from the gt column
    ''' chosen by ackGubun. It relies on giSutak and giSaupkiho from exchangeLoad.
    ''' </summary>
    Public Sub exChanging(ByVal bonKumak As Double, ByVal sunapKumak As Double)

        Dim differKumak As Double
        Dim strSql As String

        ' Uses the same row key as exchangeLoad, except that week is written into the text here
        ' instead of passed as a parameter.
        strSql = " UPDATE gi" & deR.dbGFile & " SET "
        strSql = strSql & vbCrLf & " gi_bon = " & sunapKumak & " "
        strSql = strSql & vbCrLf & " WHERE gi_week = '" & deR.dbWeek & "' "
        strSql = strSql & vbCrLf & " AND gi_saup = '" & deR.dbSaup & "' "
        strSql = strSql & vbCrLf & " AND gi_weibgu = '" & deR.dbWeibgu & "' "
        strSql = strSql & vbCrLf & " AND gi_chart = '" & gData.Chart & "' "
        strSql = strSql & vbCrLf & " AND gi_yuhyung = '" & gData.Yuhyung & "' "
        strSql = strSql & vbCrLf & " AND gi_ackgubun = '" & gData.ackGubun & "' "
        strSql = strSql & vbCrLf & " AND gi_dup = " & gData.giDup & " "

        My_EXECUTE(myCon, strSql, deR.dbGDbName)

        ' With bon 50,000 and sunap 30,000, the difference is 20,000, and that is subtracted from
        ' the gt total.
        differKumak = bonKumak - sunapKumak

        ' ackGubun is trimmed first. A value other than "1" to "5" updates only the gi row.
        Select Case Trim(gData.ackGubun)
            Case "1"
                ' The gt row is located by saup, weibgu, week and the sutak and saupkiho values
                ' saved by exchangeLoad, not by chart.
                strSql = " UPDATE gt" & deR.dbGFile & " SET "
                strSql = strSql & vbCrLf & " gt_noonbon = gt_noonbon - " & differKumak & " "

                strSql = strSql & vbCrLf & " WHERE gt_saup = '" & deR.dbSaup & "' "
                strSql = strSql & vbCrLf & " AND gt_weibgu = '" & deR.dbWeibgu & "' "
                strSql = strSql & vbCrLf & " AND gt_sutak = '" & giSutak & "' "
                strSql = strSql & vbCrLf & " AND gt_saupkiho = '" & giSaupkiho & "' "
                strSql = strSql & vbCrLf & " AND gt_week = '" & deR.dbWeek & "' "
                My_EXECUTE(myCon, strSql, deR.dbGDbName)

            ' The following cases build the same statement and differ only in the gt column they
            ' reduce.
            Case "2"
                strSql = " UPDATE gt" & deR.dbGFile & " SET "
                strSql = strSql & vbCrLf & " gt_yulbon = gt_yulbon - " & differKumak & " "
                strSql = strSql & vbCrLf & " WHERE gt_saup = '" & deR.dbSaup & "' "
                strSql = strSql & vbCrLf & " AND gt_weibgu = '" & deR.dbWeibgu & "' "
                strSql = strSql & vbCrLf & " AND gt_sutak = '" & giSutak & "' "
                strSql = strSql & vbCrLf & " AND gt_saupkiho = '" & giSaupkiho & "' "
                strSql = strSql & vbCrLf & " AND gt_week = '" & deR.dbWeek & "' "

                My_EXECUTE(myCon, strSql, deR.dbGDbName)

            Case "3"
                strSql = " UPDATE gt" & deR.dbGFile & " SET "
                strSql = strSql & vbCrLf & " gt_aekbon = gt_aekbon - " & differKumak & " "
                strSql = strSql & vbCrLf & " WHERE gt_saup = '" & deR.dbSaup & "' "
                strSql = strSql & vbCrLf & " AND gt_weibgu = '" & deR.dbWeibgu & "' "
                strSql = strSql & vbCrLf & " AND gt_sutak = '" & giSutak & "' "
                strSql = strSql & vbCrLf & " AND gt_saupkiho = '" & giSaupkiho & "' "
                strSql = strSql & vbCrLf & " AND gt_week = '" & deR.dbWeek & "' "

                My_EXECUTE(myCon, strSql, deR.dbGDbName)

            Case "4"
                strSql = " UPDATE gt" & deR.dbGFile & " SET "
                strSql = strSql & vbCrLf & " gt_oldbon = gt_oldbon - " & differKumak & " "
                strSql = strSql & vbCrLf & " WHERE gt_saup = '" & deR.dbSaup & "' "
                strSql = strSql & vbCrLf & " AND gt_weibgu = '" & deR.dbWeibgu & "' "
                strSql = strSql & vbCrLf & " AND gt_sutak = '" & giSutak & "' "
                strSql = strSql & vbCrLf & " AND gt_saupkiho = '" & giSaupkiho & "' "
                strSql = strSql & vbCrLf & " AND gt_week = '" & deR.dbWeek & "' "

                My_EXECUTE(myCon, strSql, deR.dbGDbName)

            Case "5"
                strSql = " UPDATE gt" & deR.dbGFile & " SET "
                strSql = strSql & vbCrLf & " gt_sangbon = gt_sangbon - " & differKumak & " "
                strSql = strSql & vbCrLf & " WHERE gt_saup = '" & deR.dbSaup & "' "
                strSql = strSql & vbCrLf & " AND gt_weibgu = '" & deR.dbWeibgu & "' "
                strSql = strSql & vbCrLf & " AND gt_sutak = '" & giSutak & "' "
                strSql = strSql & vbCrLf & " AND gt_saupkiho = '" & giSaupkiho & "' "
                strSql = strSql & vbCrLf & " AND gt_week = '" & deR.dbWeek & "' "

                My_EXECUTE(myCon, strSql, deR.dbGDbName)

        End Select


    End Sub

    ''' <summary>
    ''' Closing here leaves exChanged False, so the caller sees no change.
    ''' </summary>
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click

        Me.Close()

    End Sub

    Private Sub frmChungExchange_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed

        Me.Close()

    End Sub

End Class
