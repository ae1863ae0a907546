' Turns the statement rows the user has ticked in the sprChasu grid into review-list records, and
' builds SQL filter fragments by category codes. dataAdd reads each checked row, gets a surcharge
' rate from GasanyulRead and dispatches by the row's type tag to tmp04Add, tmp05Add or tmp07Add.
' tmp04Add reads F0202 statement rows and matches each to a record in a per-claim "gi" table. It
' then matches adjustment lines from f0203 to lines in the paired "gn" table, writing rows through
' SlTableInsert and SrTableInsert before YsTotal runs once at the end. ChasuRead fills ByRef
' outputs from the first matching chasu row. All queries share the myCon connection and the WSREC
' path settings, and the Bar control reports progress.
Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient
Imports cspModels
Imports cspModCommon
Partial Public Class frmSimsaList
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Each fragment starts with a line break and " AND", so the caller must append it after an
    ''' existing WHERE clause. Codes are trimmed and compared case-sensitively; for example yuhyung
    ''' "05" with dbGubun "n" yields bojonggubun '5' and jupgubun '6'.
    ''' </summary>
    Private Function sebuJogunSql1(ByVal dbGubun As String, ByVal yuhyung As String) As String
        Dim strSql As String = ""

        ' A dbGubun of "z" ignores yuhyung and filters on the combined set of codes below.
        If Trim(dbGubun) <> "z" Then
            If Trim(yuhyung) = "04" And Trim(dbGubun) = "b" Then
                strSql &= vbCrLf & " AND f0102_bojonggubun = '4' "
                strSql &= vbCrLf & " AND f0102_jupgubun = '2' "
            ElseIf Trim(yuhyung) = "04" And Trim(dbGubun) = "d" Then
                strSql &= vbCrLf & " AND f0102_bojonggubun = '4' "
                strSql &= vbCrLf & " AND f0102_jupgubun = '1' "
            ElseIf Trim(yuhyung) = "04" And Trim(dbGubun) = "l" Then
                strSql &= vbCrLf & " AND f0102_bojonggubun = '4' "
                strSql &= vbCrLf & " AND f0102_jupgubun = '8' "
            ElseIf Trim(yuhyung) = "05" And Trim(dbGubun) = "l" Then
                strSql &= vbCrLf & " AND f0102_bojonggubun = '5' "
                strSql &= vbCrLf & " AND f0102_jupgubun = '8' "
            ElseIf Trim(yuhyung) = "04" And Trim(dbGubun) = "m" Then
                strSql &= vbCrLf & " AND f0102_bojonggubun = '7' "
                strSql &= vbCrLf & " AND f0102_jupgubun = '2' "
            ElseIf Trim(yuhyung) = "05" And Trim(dbGubun) = "c" Then
                strSql &= vbCrLf & " AND f0102_bojonggubun = '5' "
                strSql &= vbCrLf & " AND f0102_jupgubun = '7' "
            ElseIf Trim(yuhyung) = "05" And (Trim(dbGubun) = "n" Or Trim(dbGubun) = "p") Then
                strSql &= vbCrLf & " AND f0102_bojonggubun = '5' "
                strSql &= vbCrLf & " AND f0102_jupgubun = '6' "
            ElseIf Trim(yuhyung) = "04" And Trim(dbGubun) = "o" Then
                strSql &= vbCrLf & " AND f0102_bojonggubun = '7' "
                strSql &= vbCrLf & " AND f0102_jupgubun = '1' "
            ElseIf Trim(yuhyung) = "04" And Trim(dbGubun) = "w" Then
                strSql &= vbCrLf & " AND f0102_bojonggubun = '4' "
                strSql &= vbCrLf & " AND f0102_jupgubun = '2' "
            ElseIf Trim(yuhyung) = "05" And Trim(dbGubun) = "w" Then
                strSql &= vbCrLf & " AND f0102_bojonggubun = '5' "
                strSql &= vbCrLf & " AND f0102_jupgubun = '2' "
            ElseIf Trim(yuhyung) = "05" And Trim(dbGubun) = "t" Then
                strSql &= vbCrLf & " AND f0102_bojonggubun = '5' "
                strSql &= vbCrLf & " AND f0102_jupgubun = '6' "
            Else
                strSql &= vbCrLf & " AND f0102_bojonggubun = '5' "
                strSql &= vbCrLf & " AND f0102_jupgubun = '2' "
            End If
        Else
            strSql &= vbCrLf & " AND f0102_bojonggubun IN ( '4', '5', '7' ) "
            strSql &= vbCrLf & " AND f0102_jupgubun IN ( '1', '2', '6', '7', '8' ) "
        End If

        Return strSql

    End Function

    ''' <summary>
    ''' The code is upper-cased first, so "j" and "J" match the same case. Anything other than J or
    ''' K, including an empty string, filters on both section codes.
    ''' </summary>
    Private Function sebuJogunSql2(ByVal dbGubun As String) As String
        Dim strSql As String = ""

        Select Case UCase(dbGubun)
            Case "J"
                strSql &= vbCrLf & " AND n0102_acsection = '2' "
            Case "K"
                strSql &= vbCrLf & " AND n0102_acsection = '8' "
            Case Else
                strSql &= vbCrLf & " AND n0102_acsection IN ( '2', '8' ) "
        End Select
        Return strSql

    End Function

    ''' <summary>
    ''' Walks from row 0 to the last row holding data and handles only rows whose first cell is
    ''' checked. Each cell is looked up by its column header label, so these labels must match the
    ''' grid's column names.
    ''' </summary>
    Private Sub dataAdd()
        Dim i As Integer

        Dim SS As SheetView

        SS = sprChasu.Sheets(0)
        With SS

            For i = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)

                If .Cells(i, 0).Value = True Then

                    Dim chasu As String = Trim(.Cells(i, .Columns("차수").Index).Text)
                    ' The type code comes from the cell's Tag, not its displayed text. The
                    ' branches below compare it with "4" and "5".
                    Dim yuhyung As String = Trim(.Cells(i, .Columns("유형").Index).Tag)
                    Dim chungnum As String = Trim(.Cells(i, .Columns("청구번호").Index).Text)
                    Dim jupNO As String = Trim(.Cells(i, .Columns("접수번호").Index).Text)
                    Dim tmpSde As String = Trim(.Cells(i, .Columns("sde").Index).Text)
                    Dim tmpChungType As String = Trim(.Cells(i, .Columns("청구유형구분").Index).Text)
                    Dim tmpWeib As String = Trim(.Cells(i, .Columns("외/입").Index).Text)
                    Dim tmpHanGubun As String = Trim(.Cells(i, .Columns("한방").Index).Text)
                    ' Hyphens are removed so a displayed "YYYY-MM" month becomes "YYYYMM", which
                    ' is then used both in table names and as a date prefix.
                    Dim tmpDate As String = Replace(.Cells(i, .Columns("진료월").Index).Text, "-", "")
                    Dim Saup As String = Trim(.Cells(i, .Columns("사업").Index).Text)
                    Dim strWeekDay As String = Trim(.Cells(i, .Columns("청구단위").Index).Text)
                    ' strCT is passed on as gFile, so the per-claim tables become "gi" and "gn"
                    ' plus this string. For example sde "A", type "b", chasu "1" and month
                    ' "YYYYMM" give "giAb1YYYYMM".
                    Dim strCT As String = tmpSde + tmpChungType + chasu + tmpDate
                    Dim gasanYul As Double

                    If yuhyung = "4" Then

                        ' Appending "31" turns the six-character month into the eight-character
                        ' day string GasanyulRead receives. The rate is read with the two-digit
                        ' type code "04", while the grid tag is "4".
                        gasanYul = GasanyulRead(Saup, tmpDate + "31", "04")
                        ' The claim-type text goes into tmp04Add's dbGubun parameter and strCT
                        ' into gFile.
                        tmp04Add(jupNO, chungnum, Saup, tmpWeib, tmpChungType, strCT, tmpDate, strWeekDay, gasanYul, tmpHanGubun)

                    ElseIf yuhyung = "5" Then

                        gasanYul = GasanyulRead(Saup, tmpDate + "31", "05")
                        tmp05Add(jupNO, chungnum, Saup, tmpWeib, tmpChungType, strCT, tmpDate, strWeekDay, gasanYul, tmpHanGubun)

                    Else
                        ' Every tag other than "4" or "5" takes this branch, which also reads the
                        ' extra 자보기호 column.
                        gasanYul = GasanyulRead(Saup, tmpDate + "31", "07")
                        Dim tmpJabohosanGubun As String = .Cells(i, .Columns("자보기호").Index).Text
                        tmp07Add(tmpJabohosanGubun, jupNO, chungnum, Saup, tmpWeib, tmpChungType, strCT, tmpDate, strWeekDay, gasanYul, tmpHanGubun)

                    End If

                End If
            Next
        End With
    End Sub


    ''' <summary>
    ''' All outputs except Weibgu are cleared first, so on a miss Weibgu keeps the caller's value.
    ''' Only the first returned row is used, and the query has no ORDER BY to fix which row that is.
    ''' </summary>
    Private Function ChasuRead(ByVal JupNo As String, ByVal Saup As String, ByVal tWeibgu As String, ByVal Gubun As String, ByVal ChungNO As Integer, ByRef Sde As String,
                               ByRef dbGubun As String, ByRef Chasu As String, ByVal Ym As String, ByRef Weibgu As String,
                               ByVal Sym As String, ByVal Eym As String, ByVal sChasu As String, ByVal eChasu As String, Optional ByRef Hanbang As String = "") As Boolean
        Dim strSql As String
        Dim dt As DataTable

        Sde = ""
        dbGubun = ""
        ' Chasu is a String, so the integer 0 is stored as "0".
        Chasu = 0
        Hanbang = ""

        strSql = " SELECT chasu_sde, chasu_gubun, chasu_chasu, chasu_weibgu, chasu_han FROM chasu "
        strSql &= vbLf & " WHERE chasu_ym = '" & SqlText(Ym) & "' "
        strSql &= vbLf & " AND chasu_chungno = " & ChungNO & " "
        strSql &= vbLf & " AND chasu_saup = '" & SqlText(Saup) & "' "
        ' The chasu range applies only at the ends of the month range. If Ym is both the start and
        ' end month, both bounds apply; if it is only the start, only the lower bound applies; for
        ' a middle month there is no chasu filter.
        If Trim(Sym) = Trim(Ym) And Trim(Eym) = Trim(Ym) Then
            ' Val turns non-numeric text into 0, so a blank start chasu gives ">= 0".
            strSql &= vbLf & " AND chasu_chasu >= " & Val(sChasu) & " "
            strSql &= vbLf & " AND chasu_chasu <= " & Val(eChasu) & " "
        ElseIf Trim(Sym) = Trim(Ym) Then
            strSql &= vbLf & " AND chasu_chasu >= " & Val(sChasu) & " "
        ElseIf Trim(Eym) = Trim(Ym) Then
            strSql &= vbLf & " AND chasu_chasu <= " & Val(eChasu) & " "
        End If
        ' "9" for the in/out code and "z" for the category act as "any" and add no condition.
        If Trim(tWeibgu) <> "9" Then
            strSql &= vbLf & " AND chasu_weibgu = '" & SqlText(tWeibgu) & "' "
        End If
        If Trim(Gubun) <> "z" Then
            strSql &= vbLf & " AND chasu_gubun = '" & SqlText(Gubun) & "' "
        End If
        ' The chasu and F0202/f0203 queries pass an empty third argument, while the gi/gn queries
        ' pass strGisokFile.
        dt = My_SELECT(myCon, strSql, "")
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Return False
        Else
            Sde = Trim(dt.Rows(0).Item("chasu_sde"))
            dbGubun = Trim(dt.Rows(0).Item("chasu_gubun"))
            Chasu = Trim(dt.Rows(0).Item("chasu_chasu"))
            Weibgu = Trim(dt.Rows(0).Item("chasu_weibgu"))
            Hanbang = Trim(dt.Rows(0).Item("chasu_han"))
            dt = Nothing
            Return True
        End If

    End Function

    ''' <summary>
    ''' gFile names the per-claim gi/gn tables, and gasanYul is the percentage added to qualifying
    ''' adjustment amounts.
    ''' </summary>
    Private Sub tmp04Add(ByVal JupNo As String, ByVal chungNO As String, ByVal Saup As String, ByVal Weibgu As String,
                        ByVal dbGubun As String, ByVal gFile As String, ByVal Ym As String, ByVal dbWeek As String,
                        ByVal gasanYul As Double, Optional ByVal Hanbang As String = "")
        Dim strGisokFile As String
        Dim tiName As String
        Dim tnName As String
        Dim jinFile As String
        Dim strSql As String
        Dim strSql1 As String
        Dim dt As DataTable
        Dim dt1 As DataTable

        Dim strJulnum As String
        Dim intJulnum As Integer
        Dim strChungsekNO As String
        Dim strJSayu As String
        Dim tmpJokumak As Double

        Dim CurRow As Long
        Dim TotRow As Long
        Dim objList As New SimsaList

        Dim strMilyun As String

        Dim tmpSayuCode As String
        Dim tmpHKumak As Double

        Dim jYadmDate As String
        Dim jChanguiDate As String
        Dim jSang As String

        ' The directory is chosen by Hanbang first and then by Weibgu, with "2" selecting Setup38
        ' or GdiskDir. The Saup code is appended to form the name given to TableExist and
        ' My_SELECT.
        If UCase(Hanbang) = "Y" Then
            If Trim(Weibgu) = "2" Then
                strGisokFile = WSREC.Setup38 & Saup
            Else
                strGisokFile = WSREC.Setup39 & Saup
            End If
        Else
            If Trim(Weibgu) = "2" Then
                strGisokFile = WSREC.GdiskDir & Saup
            Else
                strGisokFile = WSREC.DiskDir & Saup
            End If
        End If

        tiName = "gi" & gFile
        tnName = "gn" & gFile

        ' Both per-claim tables must exist. Otherwise the method does nothing at all, not even
        ' YsTotal.
        If TableExist(myCon, "gumsaek", strGisokFile, tiName, False) Then
            If TableExist(myCon, "gumsaek", strGisokFile, tnName, False) Then
                ' jinFile is built from a directory chosen by Hanbang, then Saup, ".cjr" or ".jr"
                ' depending on Setup4, then Ym. For example Saup "S1" gives JinryoDir & "S1.jr" &
                ' Ym.
                If UCase(Hanbang) = "Y" Then
                    If UCase(WSREC.Setup4) = "Y" Then
                        jinFile = WSREC.MisDir & Saup & ".cjr" & Ym
                    Else
                        jinFile = WSREC.MisDir & Saup & ".jr" & Ym
                    End If
                Else
                    If UCase(WSREC.Setup4) = "Y" Then
                        jinFile = WSREC.JinryoDir & Saup & ".cjr" & Ym
                    Else
                        jinFile = WSREC.JinryoDir & Saup & ".jr" & Ym
                    End If
                End If

                Bar.Value = 0
                Bar.Text = ""

                strSql = " SELECT * FROM F0202 "
                strSql &= vbLf & " WHERE f0202_jupnum = '" & SqlText(JupNo) & "' "
                strSql &= vbLf & " AND f0202_cnum = '" & SqlText(chungNO) & "' "
                strSql &= vbLf & " ORDER BY f0202_milyun ASC "
                dt = My_SELECT(myCon, strSql, "")
                ' With no statement rows the method exits before YsTotal, leaving the progress bar
                ' at zero.
                If dt.Rows.Count = 0 Then
                    dt = Nothing
                    Exit Sub
                End If
                TotRow = dt.Rows.Count
                CurRow = 0
                ' objList is one instance reused for every row. Fields not assigned in this loop,
                ' such as Jinchal values, keep whatever the previous row left.
                For Each row As DataRow In dt.Rows
                    Application.DoEvents()
                    CurRow = CurRow + 1
                    objList.Ym = Trim(Ym)
                    objList.Saup = Trim(Saup)
                    objList.Weibgu = Trim(Weibgu)
                    objList.Gubun = dbGubun
                    objList.JupsuNO = JupNo

                    objList.Suname = Trim(row.Item("f0202_suname"))
                    objList.Saupkiho = Trim(row.Item("f0202_saupkiho"))
                    ' For this type the Jongbl, Jang, rJang and rDaebul fields are fixed at zero.
                    objList.Jongbl = "0"
                    objList.Chong = row.Item("f0202_cchongkumak")
                    objList.Chung = row.Item("f0202_cchungkumak")
                    objList.Bon = row.Item("f0202_cboninkumak")
                    objList.Jang = 0
                    objList.BonAdd = row.Item("f0202_bonaddkumak")
                    objList.BonMinus = row.Item("f0202_bonhwankumak")
                    objList.CT = row.Item("f0202_cctkumak")
                    objList.rSogae1 = row.Item("f0202_jo1kumak")
                    objList.rSogae2 = row.Item("f0202_jo2kumak")
                    objList.rChong = row.Item("f0202_schongkumak")
                    objList.rChung = row.Item("f0202_sbokumak")
                    objList.rBon = row.Item("f0202_sboninkumak")
                    objList.rJang = 0
                    objList.rDaebul = 0
                    objList.rSutak = row.Item("f0202_ssutakkumak")
                    objList.rSimsa = row.Item("f0202_ssimsakumak")


                    strMilyun = Trim(row.Item("f0202_milyun"))

                    strSql = " SELECT gi_chart, gi_yuhyung, gi_ackgubun, gi_dup, " & Decryptsql("gi_jumin", "gi_jumin") & ", gi_naewonil, gi_ibymd, gi_chymd, gi_enctype FROM " & tiName & " "
                    strSql &= " WHERE gi_saup = '" & SqlText(Saup) & "' "
                    strSql &= " AND gi_weibgu = '" & SqlText(Weibgu) & "' "
                    ' This is a string comparison, so "04" and any lower code pass. The gi record
                    ' is linked to the statement row by matching gi_ilyun to f0202_milyun.
                    strSql &= " AND gi_yuhyung < '05' "
                    strSql &= " AND gi_ilyun = '" & SqlText(strMilyun) & "' "
                    dt1 = My_SELECT(myCon, strSql, strGisokFile)
                    ' Without a matching gi record the row is skipped entirely: nothing is
                    ' inserted and f0203 is not read, but the progress bar still advances.
                    If dt1.Rows.Count = 0 Then
                        dt1 = Nothing
                    Else
                        objList.Chart = Trim(dt1.Rows(0).Item("gi_chart"))
                        objList.Yuhyung = Trim(dt1.Rows(0).Item("gi_yuhyung"))
                        objList.AckGubun = Trim(dt1.Rows(0).Item("gi_ackgubun"))
                        objList.GiDup = dt1.Rows(0).Item("gi_dup")
                        ' The identity number is selected through Decryptsql and then passed
                        ' through DecryptValue with the row's own gi_enctype.
                        objList.Jumin = DecryptValue(Trim(dt1.Rows(0).Item("gi_jumin")), Trim(dt1.Rows(0).Item("gi_enctype")))

                        jYadmDate = Trim(dt1.Rows(0).Item("gi_ibymd"))
                        jChanguiDate = Trim(dt1.Rows(0).Item("gi_chymd"))
                        jSang = Trim(dt1.Rows(0).Item("gi_naewonil"))
                        dt1 = Nothing

                        JinchalSeek(objList.Jinchal, objList.JinchalMyung, objList.Ym, objList.Saup, objList.Weibgu, objList.Chart, objList.Yuhyung, jYadmDate, jChanguiDate, jSang, jinFile)

                        SlTableInsert(objList)

                        ' Appending "" turns a DBNull column into an empty string before Trim.
                        strChungsekNO = Trim(row.Item("f0202_mcnum") & "")
                        strJulnum = Trim(row.Item("f0202_chilyun") & "")

                        strSql1 = " SELECT f0203_julnum, f0203_gubun, f0203_sayu, f0203_jokumak FROM f0203 "
                        strSql1 &= " WHERE f0203_jupnum = '" & SqlText(JupNo) & "' "
                        strSql1 &= " AND f0203_mcnum = '" & SqlText(strChungsekNO) & "' "
                        strSql1 &= " AND f0203_chilyun = '" & SqlText(strJulnum) & "' "
                        strSql1 &= " AND f0203_milyun = '" & SqlText(strMilyun) & "' "
                        strSql1 &= " ORDER BY f0203_julnum ASC "
                        dt1 = My_SELECT(myCon, strSql1, "")
                        If dt1.Rows.Count > 0 Then
                            For Each Row1 As DataRow In dt1.Rows
                                intJulnum = Row1.Item("f0203_julnum")
                                tmpJokumak = Row1.Item("f0203_jokumak")
                                strJSayu = UCase(Trim(Row1.Item("f0203_sayu")))
                                ' Non-numeric reason codes not starting with "T" are cut to their
                                ' first letter. For example "AB1" becomes "A", while "T12" and
                                ' "123" stay unchanged.
                                If Not IsNumeric(strJSayu) And Strings.Left(strJSayu, 1) <> "T" Then
                                    strJSayu = Strings.Left(strJSayu, 1)
                                End If
                                Dim linchalGita As Boolean = False
                                tmpSayuCode = sayuNameSeek("0", strJSayu, linchalGita)
                                ' When sayuNameSeek sets the flag, the remaining f0203 lines for
                                ' this statement row are skipped. Exit For leaves only this inner
                                ' loop.
                                If linchalGita Then
                                    Exit For
                                End If

                                ' The gn line is found by the gi record's keys plus gn_dup equal
                                ' to the adjustment's line number.
                                strSql = " SELECT gn_yscode, gn_ycode, gn_myung, gn_yakgu, gn_gasangu, gn_hcode, "
                                strSql &= " gn_mcode, gn_danga, gn_kumak "
                                strSql &= " FROM " & tnName & " "
                                strSql &= " WHERE gn_saup = '" & SqlText(objList.Saup) & "' "
                                strSql &= " AND gn_weibgu = '" & SqlText(objList.Weibgu) & "' "
                                strSql &= " AND gn_chart = '" & SqlText(objList.Chart) & "' "
                                strSql &= " AND gn_yuhyung = '" & SqlText(objList.Yuhyung) & "' "
                                strSql &= " AND gn_ackgubun = '" & SqlText(objList.AckGubun) & "' "
                                strSql &= " AND gn_gidup = " & objList.GiDup & " "
                                strSql &= " AND gn_dup = " & intJulnum & " "
                                ' Reassigning dt does not disturb the outer For Each, which
                                ' already holds the F0202 rows collection.
                                dt = My_SELECT(myCon, strSql, strGisokFile)
                                If dt.Rows.Count > 0 Then
                                    tmpHKumak = tmpJokumak
                                    ' Only lines with gasangu "2" receive the surcharge. For
                                    ' example jokumak 1234 with a rate of 15 adds RoundD of 185.1
                                    ' to 0 places.
                                    If Trim(dt.Rows(0).Item("gn_gasangu") & "") = "2" Then tmpHKumak = tmpHKumak + RoundD(tmpJokumak * (gasanYul / 100), 0, True, "")

                                    ' Both the original adjusted amount and the surcharged amount
                                    ' are passed, along with the normalized reason and its
                                    ' looked-up code.
                                    SrTableInsert(objList, dt, intJulnum, tmpJokumak, strJSayu, tmpHKumak, tmpSayuCode)
                                End If
                                dt = Nothing
                            Next
                        End If

                        dt1 = Nothing
                    End If
                    ' The percentage is rows done over total rows; for example 3 of 8 gives 37.5
                    ' before assignment to Bar.Value.
                    Bar.Value = (CurRow / TotRow) * 100
                    Bar.Text = Bar.Value & " %"
                Next
                dt = Nothing
                ' Totals are computed once after all rows, for this claim's gn table and type
                ' "04".
                YsTotal(strGisokFile, tnName, Ym, Saup, Weibgu, dbGubun, "04", JupNo)
            End If
        End If

    End Sub

End Class
