' EMR 공용 모듈 (이름·코드 찾기): 진찰의(doctor·bsh), 사업장(jh·bh), 용법(br), 기준코드(dp), 단가(jk), EDI 항목코드.
Imports MySql.Data.MySqlClient

Namespace cspModCommon

    Partial Public Module modCommon

        ' ── 진찰의: doctor 표는 진찰코드(doctor_code) 마다 적용일(doctor_ymd)·중지일(doctor_jungji) 이 있다 ──

        ''' <summary>ymd 에 쓰이는 진찰의 행 (중지일이 없거나 중지일 이후가 아닌 가장 늦은 적용일). 없으면 Nothing.</summary>
        Private Function DoctorRow(ByVal con As IDbConnection, ByVal jinchal As String, ByVal ymd As String) As DataRow
            Dim dt = My_SELECT(con, "SELECT * FROM doctor WHERE doctor_code = @jinchal AND doctor_ymd <= @ymd " &
                               "AND (IFNULL(doctor_jungji, '') = '' OR doctor_jungji >= @ymd) ORDER BY doctor_ymd DESC LIMIT 1",
                               WSREC.DBDir, New With {.jinchal = Trim(jinchal & ""), .ymd = GetOnlyNumber(ymd)})
            Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0))
        End Function

        ''' <summary>진찰의의 면허종류·면허번호·이름·주민번호(doctor_etc2) 를 돌려준다. 없으면 모두 "" 이고 False.</summary>
        Public Function JinchalCheck2(ByVal jinchal As String, ByVal ymd As String, ByRef docKind As String, ByRef meonheo As String,
                                      ByRef doctorName As String, ByRef doctorJumin As String) As Boolean
            Dim r = DoctorRow(myCon, jinchal, ymd)
            docKind = If(r Is Nothing, "", Trim(r("doctor_kind") & ""))
            meonheo = If(r Is Nothing, "", Trim(r("doctor_meonheo") & ""))
            doctorName = If(r Is Nothing, "", Trim(r("doctor_name") & ""))
            doctorJumin = If(r Is Nothing, "", Trim(r("doctor_etc2") & ""))
            Return r IsNot Nothing
        End Function

        ''' <summary>진찰의 이름 (meonheo 에 면허번호). 없으면 "".</summary>
        Public Function jinchalMyungSeek(ByVal jinchal As String, ByVal ymd As String, Optional ByRef meonheo As String = "") As String
            Dim name = ""
            JinchalCheck2(jinchal, ymd, "", meonheo, name, "")
            Return name
        End Function

        Public Function doctorNameSeek(ByVal jinchal As String, ByVal ymd As String) As String
            Return jinchalMyungSeek(jinchal, ymd)
        End Function

        ''' <summary>진찰의의 진료과목 (doctor_kwamok). 없으면 "".</summary>
        Public Function KwamokSeek(ByVal con As IDbConnection, ByVal jinchal As String, ByVal ymd As String) As String
            Dim r = DoctorRow(con, jinchal, ymd)
            Return If(r Is Nothing, "", Trim(r("doctor_kwamok") & ""))
        End Function

        ''' <summary>입원 중 ymd 의 담당 진찰의: bsh 에서 그날까지의 마지막 변경 (취소 bsh_dc '1' 제외). 없으면 "".</summary>
        Public Function bshJinchalSeek(ByVal con As IDbConnection, ByVal chart As String, ByVal ibymd As String, ByVal ymd As String) As String
            Dim dt = My_SELECT(con, "SELECT bsh_jinchal FROM bsh WHERE bsh_chart = @chart AND bsh_ibymd = @ibymd AND bsh_ymd <= @ymd " &
                               "AND IFNULL(bsh_dc, '') <> '1' ORDER BY bsh_ymd DESC LIMIT 1", WSREC.DBDir, New With {chart, ibymd, ymd})
            Return If(dt.Rows.Count = 0, "", Trim(dt.Rows(0)(0) & ""))
        End Function

        ''' <summary>진찰의 콤보: ymd(날짜 글자) 에 쓰이는 진찰의 "코드 이름" (값 코드). addAll 이면 맨 앞에 "00 전체".</summary>
        Public Sub ComboJinchalSet(ByVal ymd As String, ByVal cmb As ComboBox, ByVal addAll As Boolean)
            Dim d = If(IsDate(ymd), Format(CDate(ymd), "yyyyMMdd"), GetOnlyNumber(ymd))
            Dim dt = My_SELECT(myCon, "SELECT CONCAT(doctor_code, ' ', MAX(doctor_name)) AS name, doctor_code AS code FROM doctor " &
                               "WHERE doctor_ymd <= @d AND (IFNULL(doctor_jungji, '') = '' OR doctor_jungji >= @d) " &
                               "GROUP BY doctor_code ORDER BY doctor_code", WSREC.DBDir, New With {d})
            If addAll Then dt.Rows.InsertAt(dt.NewRow(), 0) : dt.Rows(0)("name") = "00 전체" : dt.Rows(0)("code") = "00"
            cmb.DataSource = Nothing
            cmb.DisplayMember = "name" : cmb.ValueMember = "code"
            cmb.DataSource = dt
            If cmb.Items.Count > 0 Then cmb.SelectedIndex = 0
        End Sub

        ' ── 사업장·용법 ──

        ''' <summary>사업장기호의 사업장명 (jh). 없으면 "".</summary>
        Public Function SaupkihoNameSeek(ByVal con As IDbConnection, ByVal saupkiho As String, Optional ByVal dbName As String = "") As String
            Dim dt = My_SELECT(con, "SELECT jh_saupmyung FROM jh WHERE jh_saupkiho = @saupkiho LIMIT 1",
                               If(dbName = "", WSREC.DBDir, dbName), New With {.saupkiho = Trim(saupkiho & "")})
            Return If(dt.Rows.Count = 0, "", Trim(dt.Rows(0)(0) & ""))
        End Function

        ''' <summary>실제 사업장명: jh 에 없으면 산재 사업장(bh 의 업체명, 가장 최근 것).</summary>
        Public Function SaupkihoNameSeek2(ByVal con As IDbConnection, ByVal saupkiho As String, Optional ByVal dbName As String = "") As String
            Dim name = SaupkihoNameSeek(con, saupkiho, dbName)
            If name <> "" Then Return name
            Dim dt = My_SELECT(con, "SELECT bh_upchemyung FROM bh WHERE bh_saupkiho = @saupkiho AND IFNULL(bh_upchemyung, '') <> '' " &
                               "ORDER BY bh_chymd DESC LIMIT 1", If(dbName = "", WSREC.DBDir, dbName), New With {.saupkiho = Trim(saupkiho & "")})
            Return If(dt.Rows.Count = 0, "", Trim(dt.Rows(0)(0) & ""))
        End Function

        ''' <summary>
        ''' br 표의 이름: br_code 는 구분(두 자리) 과 코드를 붙인 것 (예: "09" + 자보 보험사 기호). withCode 면 "코드 이름".
        ''' </summary>
        Public Function YongbupNameSeek(ByVal con As IDbConnection, ByVal gubun As String, ByVal code As String,
                                        Optional ByVal dbName As String = "", Optional ByVal withCode As Boolean = False) As String
            Dim dt = My_SELECT(con, "SELECT br_myung FROM br WHERE br_code = @brCode LIMIT 1", If(dbName = "", WSREC.DBDir, dbName),
                               New With {.brCode = Trim(gubun & "") & Trim(code & "")})
            Dim name = If(dt.Rows.Count = 0, "", Trim(dt.Rows(0)(0) & ""))
            Return If(withCode, Trim(code & "") & " " & name, name)
        End Function

        ''' <summary>br_code(구분+코드) 그대로의 이름.</summary>
        Public Function brMyungSeek(ByVal brCode As String, Optional ByVal withCode As Boolean = False) As String
            Return YongbupNameSeek(myCon, Left(Trim(brCode & ""), 2), Mid(Trim(brCode & ""), 3), "", withCode)
        End Function

        ''' <summary>진료·청구 이력(dd) 표 이름: 한방이면 hdd.</summary>
        Public Function HistoryTableNameSeek(ByVal chart As String, ByVal hanbang As Boolean) As String
            Return If(hanbang, "hdd", "dd")
        End Function

        ' ── 기준코드(dp): 위탁기관 등. dp_chamgo 는 두 자리씩 붙인 가산율(%), dp_yoyangkiho 는 그 기관의 요양기관기호 ──

        ''' <summary>
        ''' 기준코드의 가산율(%) 과 요양기관기호(yoyangkiho). 구분 01 은 첫 두 자리, 04~06 은 유형별 자리
        ''' (04 1-2, 05 3-4, 06 5-6, 07 7-8, 08 9-10), 그 밖은 dp_chamgo 전체. 코드가 없으면 0 (yoyangkiho 는 그대로).
        ''' </summary>
        Public Function dpGasanyulSeek(ByVal dpGubun As String, ByVal dpCode As String, ByVal ymd As String, ByVal yuhyung As String,
                                       ByRef yoyangkiho As String) As Integer
            Dim dt = My_SELECT(myCon, "SELECT dp_chamgo, dp_yoyangkiho FROM dp WHERE dp_gubun = @dpGubun AND dp_code = @dpCode LIMIT 1",
                               WSREC.DBDir, New With {.dpGubun = Trim(dpGubun & ""), .dpCode = Trim(dpCode & "")})
            If dt.Rows.Count = 0 Then Return 0
            yoyangkiho = Trim(dt.Rows(0)("dp_yoyangkiho") & "")
            Dim chamgo = Trim(dt.Rows(0)("dp_chamgo") & "")
            Select Case Trim(dpGubun)
                Case "01" : chamgo = Left(chamgo, 2)
                Case "04", "05", "06"
                    Dim pos = Array.IndexOf({"05", "06", "07", "08"}, Trim(yuhyung))
                    chamgo = Mid(chamgo, If(pos < 0, 1, (pos + 1) * 2 + 1), 2)
            End Select
            Return If(IsNumeric(chamgo), CInt(Val(chamgo)), 0)
        End Function

        ''' <summary>
        ''' 위탁 줄의 단가: 코드(ys/jk) 의 진료일 기준 보험단가(jk_bodanga). 단가표에 없으면 지금 단가(myDanga) 그대로.
        ''' </summary>
        Public Function dpDangaSeek(ByVal code As String, ByVal ymd As String, ByVal codeGubun As String, ByVal gasanGubun As String,
                                    ByVal dpYoyangKiho As String, ByVal myDanga As Double, ByVal dpGubun As String, ByVal dpCode As String) As Double
            Dim dt = My_SELECT(myCon, "SELECT jk_bodanga FROM jk WHERE jk_code = @code AND jk_ymd <= @ymd ORDER BY jk_ymd DESC LIMIT 1",
                               WSREC.DBDir, New With {.code = Trim(code & ""), .ymd = GetOnlyNumber(ymd)})
            If dt.Rows.Count = 0 OrElse Not IsNumeric(Trim(dt.Rows(0)(0) & "")) Then Return myDanga
            Return CDbl(Trim(dt.Rows(0)(0) & ""))
        End Function

        ' ── EDI 항/목 코드 ──

        ''' <summary>
        ''' 명세서의 EDI 항/목: 급여구분 gu 가 100/100(3) 이면 항 U, 선별급여(A 100/50, B 100/80, D 100/30, E 100/90) 면
        ''' 그 글자이고, 목은 코드구분(yakgu) 으로 행위 01·약제(3·4·5) 02·치료재료(8) 03. 그 밖은 약수가 항/목 그대로.
        ''' </summary>
        Private Sub EDIHangMok(ByVal hCode As String, ByVal mCode As String, ByVal gu As String, ByVal yakgu As String,
                               ByRef ehCode As String, ByRef emCode As String)
            Dim g = UCase(Trim(gu & ""))
            If g = "3" OrElse g = "A" OrElse g = "B" OrElse g = "D" OrElse g = "E" Then
                ehCode = If(g = "3", "U", g)
                Select Case Trim(yakgu & "")
                    Case "3", "4", "5" : emCode = "02"
                    Case "8" : emCode = "03"
                    Case Else : emCode = "01"
                End Select
            Else
                ehCode = Trim(hCode & "")
                emCode = Trim(mCode & "")
            End If
        End Sub

        ''' <summary>
        ''' 진료내역 한 줄의 EDI 항/목(ehCode/emCode) 을 약수가 항/목(hCode/mCode) 과 급여구분(gu)·코드구분(yakgu) 으로 정한다.
        ''' 뒤의 인자(예정·스위치 값들) 는 이 규칙에 쓰이지 않는다.
        ''' </summary>
        Public Sub hmCodeSeek(ByVal sde As String, ByVal symd As String, ByVal yuhyung As String, ByVal gongsang As String,
                              ByRef hCode As String, ByRef mCode As String, ByRef ehCode As String, ByRef emCode As String,
                              ByVal n1 As Double, ByVal n2 As Double, ByVal n3 As Double, ByVal n4 As Double, ByVal flag As String,
                              ByVal yakgu As String, ByVal gu As String, ByVal gasangu As String, ByVal sutakGu As String, ByVal yCode As String,
                              ParamArray ByVal etc() As Object)
            EDIHangMok(hCode, mCode, gu, yakgu, ehCode, emCode)
        End Sub

        ''' <summary>한방 명세서의 EDI 항/목 (규칙은 hmCodeSeek 과 같다).</summary>
        Public Sub hmCodeSeekH(ByVal sde As String, ByVal symd As String, ByVal yuhyung As String, ByVal gongsang As String,
                               ByRef hCode As String, ByRef mCode As String, ByRef ehCode As String, ByRef emCode As String,
                               ByVal n1 As Double, ByVal n2 As Double, ByVal n3 As Double, ByVal n4 As Double, ByVal flag As String,
                               ByVal yakgu As String, ByVal gu As String, ByVal gasangu As String, ByVal sutakGu As String, ByVal yCode As String,
                               ParamArray ByVal etc() As Object)
            EDIHangMok(hCode, mCode, gu, yakgu, ehCode, emCode)
        End Sub

        ''' <summary>자보 명세서의 EDI 항/목: 항/목(hang/mok) 과 급여구분(gu) 으로 hmCodeSeek 과 같은 규칙.</summary>
        Public Sub EDIJaboHMCodeSeek(ByVal sde As String, ByVal yuhyung As String, ByVal gongsang As String,
                                     ByRef hang As String, ByRef mok As String, ByRef ediHang As String, ByRef ediMok As String,
                                     ByVal n1 As Double, ByVal n2 As Double, ByVal n3 As Double, ByVal n4 As Double, ByVal flag As String,
                                     ByVal yakgu As String, ByVal gu As String, ParamArray ByVal etc() As Object)
            EDIHangMok(hang, mok, gu, yakgu, ediHang, ediMok)
        End Sub

        Public Sub EDIJaboHMCodeSeekH(ByVal sde As String, ByVal yuhyung As String, ByVal gongsang As String,
                                      ByRef hang As String, ByRef mok As String, ByRef ediHang As String, ByRef ediMok As String,
                                      ByVal n1 As Double, ByVal n2 As Double, ByVal n3 As Double, ByVal n4 As Double, ByVal flag As String,
                                      ByVal yakgu As String, ByVal gu As String, ParamArray ByVal etc() As Object)
            EDIHangMok(hang, mok, gu, yakgu, ediHang, ediMok)
        End Sub

        ''' <summary>
        ''' 주민번호 미부여 신생아(뒤 여섯 자리가 모두 0 인 임시번호) 이면 "1", 아니면 "0". 같은 번호를 여럿이 쓰므로
        ''' 부르는 쪽은 "1" 일 때 이름도 맞춘다.
        ''' </summary>
        Public Function BabyCheck(ByVal jumin As String, ByVal ymd As String) As String
            Dim j = GetOnlyNumber(jumin)
            Return If(j.Length = 13 AndAlso j.Substring(7) = "000000", "1", "0")
        End Function
    End Module

End Namespace
