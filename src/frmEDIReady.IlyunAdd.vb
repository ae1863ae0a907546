Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports cspModCommon
Imports cspChungGu.modChunggu
Imports cspChungGu.modVar2023
Imports System.Math

Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads every gi row for the current week, business place (saup) and weibgu whose gi_sutak
    ''' falls in a two-code range taken from Yuhyung. It sorts them and writes gi_ilyun as 00001,
    ''' 00002, … in that order. It first adds the extra records that depend on the claim kind, using
    ''' the first sorted row. Returns False when no row matches or when MT062Add fails, and True
    ''' after numbering every row.
    ''' </summary>
    Private Function IlyunAdd(ByVal Yuhyung As String, Optional ByVal saupKiho As String = "") As Boolean

        ' The bar is shown before the query, and every exit path below sets Visible back to False.
        cBar.IsRunning = True
        cBar.Visible = True

        Dim giDt As DataTable
        Dim giRow As DataRow
        Dim myString As String
        '수정 : 2009.05.18
        '==============================================
        Dim I As Long
        '==============================================

        myString = " SELECT * FROM gi" & deR.dbGFile & " "
        myString = myString & vbCrLf & " WHERE gi_week = '" & deR.dbWeek & "' "
        myString = myString & vbCrLf & " AND gi_saup = '" & deR.dbSaup & "' "
        myString = myString & vbCrLf & " AND gi_weibgu = '" & deR.dbWeibgu & "' "
        ' Mid takes the second character of Yuhyung, so "04" selects gi_sutak '40' through '41'. A
        ' one-character Yuhyung gives an empty Mid and the range '0' through '1'.
        myString = myString & vbCrLf & " AND gi_sutak >= '" & Mid(Yuhyung, 2, 1) & "0' "
        myString = myString & vbCrLf & " AND gi_sutak <= '" & Mid(Yuhyung, 2, 1) & "1' "

        ' Only type "07" is narrowed to one saupKiho. For other types, or when saupKiho is blank,
        ' every saupkiho in the range is numbered.
        If Trim(Yuhyung) = "07" And Trim(saupKiho) <> "" Then
            myString = myString & vbCrLf & " AND gi_saupkiho = '" & saupKiho & "' "
        End If

        '수정 : 2009.05.18 (요양기관 정렬 오류 시작)
        If Trim(deR.dbYm) >= "200505" Then
            ' The ORDER BY decides every serial number written below, so changing it renumbers all
            ' statements. dbWeek is compared as a string: an empty value sorts below "0" and takes
            ' the Else branch.
            If Trim(deR.dbWeek) >= "0" Then
                myString = myString & vbCrLf & " ORDER BY gi_chart ASC, gi_yuhyung ASC, gi_inymd, gi_ackgubun ASC, gi_dup ASC "
            Else
                ' Only codes L and K in the later claim months use gi_chymd as the fourth key;
                ' other codes keep gi_ackgubun.
                If Trim(deR.dbYm) >= "200507" And (deR.dbGubun.ToUpper = "L" Or deR.dbGubun.ToUpper = "K") Then '수정 : 2009.07.30
                    myString = myString & vbCrLf & " ORDER BY gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_chymd ASC, gi_dup ASC "
                Else
                    myString = myString & vbCrLf & " ORDER BY gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
                End If
            End If
        Else
            ' Claim months before the threshold group rows by gi_sutak and gi_saupkiho before
            ' chart, so numbering runs through each range in turn.
            myString = myString & vbCrLf & " ORDER BY gi_sutak ASC, gi_saupkiho ASC, gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
        End If
        '수정 : 2009.05.18 (요양기관 정렬 오류 끝화)
        giDt = My_SELECT(myCon, myString, deR.dbGDbName)

        ' With no matching row nothing is added or updated, and the caller gets False.
        If giDt.Rows.Count = 0 Then
            cBar.IsRunning = False
            cBar.Visible = False
            giDt = Nothing
            Return False
        End If

        Dim workA As String
        Dim nPos As Integer

        '프로그래스바 를 초기화합니다
        Dim MaxBar As Long = giDt.Rows.Count
        lblinfo.Text = "명세서 일련번호 생성 "


        I = 0
        For Each giRow In giDt.Rows
            '수정 : 2009.05.18
            '=======================================================
            I = I + 1
            '=======================================================
            If (I Mod 10) = 0 Then
                ' Yields to the message loop every tenth row, so the form and the progress text
                ' can repaint during long runs.
                Application.DoEvents()
            End If

            ' The extra records are written once per call, from the keys of the first sorted row,
            ' before any gi_ilyun update.
            If I = 1 Then
                Select Case deR.dbGubun.ToUpper
                    Case "S", "F"
                        If Trim(deR.dbWeibgu) = "1" Then
                            ' For S and F, MB001Add runs only when weibgu is "1"; it is the only
                            ' call here that also passes gi_chymd.
                            MB001Add(Trim(giRow("gi_chart") & ""), Yuhyung, Trim(giRow("gi_ackgubun") & ""), Trim(giRow("gi_inymd") & ""), giRow("gi_dup"), Trim(giRow("gi_yulaek") & ""), Trim(giRow("gi_sutak") & ""), Trim(giRow("gi_chymd") & ""))
                        End If
                    Case Else
                        ' ChamgoAdd needs code B, weibgu "2", type "04", a kSetup10 other than M,
                        ' and a claim month inside a bounded range. Its result is not checked.
                        If UCase(WKSREC(deR.dbSaup).kSetup10) <> "M" And Trim(deR.dbWeibgu) = "2" And Trim(Yuhyung) = "04" And deR.dbGubun.ToUpper = "B" And Trim(deR.dbYm) >= "200511" And Trim(deR.dbYm) < "201512" Then
                            '<--- 수정 2019.12.16
                            ChamgoAdd(Trim(giRow("gi_chart") & ""), Yuhyung, Trim(giRow("gi_ackgubun") & ""), Trim(giRow("gi_inymd") & ""), giRow("gi_dup"), Trim(giRow("gi_yulaek") & ""), Trim(giRow("gi_sutak") & ""))
                            '--->
                        End If


                        If deR.dbGubun.ToUpper = "B" And Trim(deR.dbYm) >= "200901" Then
                            ' MT025Add runs for code B from its threshold month onward, and its
                            ' result is ignored. MT062Add below runs only inside this branch.
                            MT025Add(Trim(giRow("gi_chart") & ""), Yuhyung, Trim(giRow("gi_ackgubun") & ""), Trim(giRow("gi_inymd") & ""), giRow("gi_dup"), Trim(giRow("gi_yulaek") & ""), Trim(giRow("gi_sutak") & ""))

                            '급성기 환자 추가
                            If Trim(deR.dbWeibgu) = "2" And Trim(deR.dbYm) >= "202001" Then
                                ' A False here ends the run at I = 1, before the first UPDATE, so
                                ' no row has been renumbered yet.
                                If Not MT062Add(Trim(giRow("gi_chart") & ""), Yuhyung, Trim(giRow("gi_ackgubun") & ""), Trim(giRow("gi_inymd") & ""), giRow("gi_dup"), Trim(giRow("gi_yulaek") & ""), Trim(giRow("gi_sutak") & "")) Then
                                    cBar.Visible = False
                                    giDt = Nothing
                                    Return False
                                End If
                            End If
                        End If
                End Select
            End If

            'gi_ilyun 레코드 수정
            myString = " UPDATE gi" & deR.dbGFile & " SET "
            ' Zero-pads to five digits: row 7 becomes '00007'. Counts of 100000 or more produce
            ' six digits.
            myString = myString & vbCrLf & " gi_ilyun = '" & Format(Val(I), "00000") & "' "
            ' Each UPDATE is keyed on the row's own week, saup, weibgu, chart, yuhyung, ackgubun,
            ' inymd and dup. gi_dup is numeric and left unquoted.
            myString = myString & vbCrLf & " WHERE gi_week = '" & giRow("gi_week") & "' "
            myString = myString & vbCrLf & " AND gi_saup = '" & giRow("gi_saup") & "' "
            myString = myString & vbCrLf & " AND gi_weibgu = '" & giRow("gi_weibgu") & "' "
            myString = myString & vbCrLf & " AND gi_chart = '" & giRow("gi_chart") & "' "
            myString = myString & vbCrLf & " AND gi_yuhyung = '" & giRow("gi_yuhyung") & "' "
            myString = myString & vbCrLf & " AND gi_ackgubun = '" & giRow("gi_ackgubun") & "' "
            myString = myString & vbCrLf & " AND gi_inymd = '" & giRow("gi_inymd") & "' "
            myString = myString & vbCrLf & " AND gi_dup = " & giRow("gi_dup") & " "
            My_EXECUTE(myCon, myString, deR.dbGDbName)

            ' Example: I = 25 of MaxBar = 200 gives CLng(12.5). VB rounds half to even, so the
            ' text shows "12%".
            cBar.ProgressText = CLng((I / MaxBar) * 100) & "%"
        Next

        cBar.Visible = False

        giDt = Nothing
        Return True

    End Function

    ''' <summary>
    ''' Same row selection and numbering as IlyunAdd, but the sort ignores the claim month. The
    ''' first-row records here are MT008, MT050, MT055 and MJ005, and each receives the whole
    ''' DataRow. Returns False on no rows or when MT050Add, MT055Add or MJ005Add returns False.
    ''' </summary>
    Private Function IlyunAdd_Han(ByVal Yuhyung As String, Optional ByVal saupKiho As String = "") As Boolean

        cBar.IsRunning = True
        cBar.Visible = True


        Dim giDt As DataTable
        Dim giRow As DataRow
        Dim myString As String
        '수정 : 2009.05.18
        '==============================================
        Dim I As Long
        '==============================================

        myString = " SELECT * FROM gi" & deR.dbGFile & " "
        myString = myString & vbCrLf & " WHERE gi_week = '" & deR.dbWeek & "' "
        myString = myString & vbCrLf & " AND gi_saup = '" & deR.dbSaup & "' "
        myString = myString & vbCrLf & " AND gi_weibgu = '" & deR.dbWeibgu & "' "
        myString = myString & vbCrLf & " AND gi_sutak >= '" & Mid(Yuhyung, 2, 1) & "0' "
        myString = myString & vbCrLf & " AND gi_sutak <= '" & Mid(Yuhyung, 2, 1) & "1' "

        If Trim(Yuhyung) = "07" And Trim(saupKiho) <> "" Then
            myString = myString & vbCrLf & " AND gi_saupkiho = '" & saupKiho & "' "
        End If

        '수정 : 2009.05.18 (요양기관 정렬 오류 시작)
        If Trim(deR.dbWeek) >= "0" Then
            ' A non-empty dbWeek sorts by chart first; an empty one puts gi_jy ahead of chart.
            myString = myString & vbCrLf & " ORDER BY gi_chart ASC, gi_yuhyung ASC, gi_inymd, gi_ackgubun ASC, gi_dup ASC "
        Else
            myString = myString & vbCrLf & " ORDER BY gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
        End If
        giDt = My_SELECT(myCon, myString, deR.dbGDbName)

        If giDt.Rows.Count = 0 Then
            cBar.IsRunning = False
            cBar.Visible = False
            giDt = Nothing
            Return False
        End If

        Dim workA As String
        Dim nPos As Integer

        '프로그래스바 를 초기화합니다
        Dim MaxBar As Long = giDt.Rows.Count
        lblinfo.Text = "명세서 일련번호 생성 "


        I = 0
        For Each giRow In giDt.Rows
            ' Unlike IlyunAdd, this yields on every row.
            Application.DoEvents()

            '수정 : 2009.05.18
            '=======================================================
            I = I + 1
            '=======================================================
            If I = 1 Then
                ' MT008Add and MT050Add share all conditions except the starting month. From the
                ' later month both run, MT008Add first, and only MT050Add's result is checked.
                If UCase(WKSREC(deR.dbSaup).kSetup10) <> "M" And Trim(deR.dbWeibgu) = "2" And Trim(Yuhyung) = "04" And UCase(deR.dbGubun) = "B" And Trim(deR.dbYm) >= "200511" Then
                    '<--- 수정 2019.12.16
                    MT008Add(giRow)
                    '--->
                End If

                If UCase(WKSREC(deR.dbSaup).kSetup10) <> "M" And Trim(deR.dbWeibgu) = "2" And Trim(Yuhyung) = "04" And UCase(deR.dbGubun) = "B" And Trim(deR.dbYm) >= "201607" Then '<---2016.06.17 수정
                    If Not MT050Add(giRow) Then
                        cBar.Visible = False
                        giDt = Nothing
                        Return False
                    End If
                End If

                ' MT055Add additionally needs WSREC.HanLocalYn, code B or J, and deR.dbChunaExist.
                If WSREC.HanLocalYn And Trim(deR.dbYm) >= "201904" And (UCase(deR.dbGubun) = "B" Or
                    UCase(deR.dbGubun) = "J") And deR.dbChunaExist Then
                    If Not MT055Add(giRow) Then
                        cBar.Visible = False
                        giDt = Nothing
                        Return False
                    End If
                End If

                '2021년 1월 1일부터 MJ005 추가
                If Trim(deR.dbYm) >= "202101" _
                            And UCase(deR.dbGubun) = "J" Then
                    ' MJ005Add runs only for code J and is passed "8" as its second argument.
                    If Not MJ005Add(giRow, "8") Then
                        cBar.Visible = False
                        giDt = Nothing
                        Return False
                    End If
                End If
            End If

            'gi_ilyun 레코드 수정
            myString = " UPDATE gi" & deR.dbGFile & " SET "
            ' Numbering and row key match IlyunAdd, so both functions write the same gi_ilyun
            ' format.
            myString = myString & vbCrLf & " gi_ilyun = '" & Format(Val(I), "00000") & "' "
            myString = myString & vbCrLf & " WHERE gi_week = '" & giRow("gi_week") & "' "
            myString = myString & vbCrLf & " AND gi_saup = '" & giRow("gi_saup") & "' "
            myString = myString & vbCrLf & " AND gi_weibgu = '" & giRow("gi_weibgu") & "' "
            myString = myString & vbCrLf & " AND gi_chart = '" & giRow("gi_chart") & "' "
            myString = myString & vbCrLf & " AND gi_yuhyung = '" & giRow("gi_yuhyung") & "' "
            myString = myString & vbCrLf & " AND gi_ackgubun = '" & giRow("gi_ackgubun") & "' "
            myString = myString & vbCrLf & " AND gi_inymd = '" & giRow("gi_inymd") & "' "
            myString = myString & vbCrLf & " AND gi_dup = " & giRow("gi_dup") & " "
            My_EXECUTE(myCon, myString, deR.dbGDbName)

            cBar.ProgressText = CLng((I / MaxBar) * 100) & "%"
        Next

        cBar.Visible = False

        giDt = Nothing
        Return True

    End Function

End Class
