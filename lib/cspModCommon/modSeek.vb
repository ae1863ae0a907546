' Shared EMR module (name and code lookups): practitioners (doctor, bsh), workplaces (jh, bh), usage
' (br), base codes (dp), prices (jk), EDI item codes.
Imports MySql.Data.MySqlClient

Namespace cspModCommon

    Partial Public Module modCommon

        ' -- Practitioners: the doctor table has a start date (doctor_ymd) and stop date
        ' (doctor_jungji) per code (doctor_code) --

        ''' <summary>
        ''' Practitioner row in use on ymd (latest start date, no stop date or stop date not before
        ''' ymd), or Nothing.
        ''' </summary>
        Private Function DoctorRow(ByVal con As IDbConnection, ByVal jinchal As String, ByVal ymd As String) As DataRow
            Dim dt = My_SELECT(con, "SELECT * FROM doctor WHERE doctor_code = @jinchal AND doctor_ymd <= @ymd " &
                               "AND (IFNULL(doctor_jungji, '') = '' OR doctor_jungji >= @ymd) ORDER BY doctor_ymd DESC LIMIT 1",
                               WSREC.DBDir, New With {.jinchal = Trim(jinchal & ""), .ymd = GetOnlyNumber(ymd)})
            Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0))
        End Function

        ''' <summary>
        ''' Returns the practitioner's licence kind, licence number, name and resident number
        ''' (doctor_etc2); all "" and False when none.
        ''' </summary>
        Public Function JinchalCheck2(ByVal jinchal As String, ByVal ymd As String, ByRef docKind As String, ByRef meonheo As String,
                                      ByRef doctorName As String, ByRef doctorJumin As String) As Boolean
            Dim r = DoctorRow(myCon, jinchal, ymd)
            docKind = If(r Is Nothing, "", Trim(r("doctor_kind") & ""))
            meonheo = If(r Is Nothing, "", Trim(r("doctor_meonheo") & ""))
            doctorName = If(r Is Nothing, "", Trim(r("doctor_name") & ""))
            doctorJumin = If(r Is Nothing, "", Trim(r("doctor_etc2") & ""))
            Return r IsNot Nothing
        End Function

        ''' <summary>Practitioner name (licence number in meonheo), or "".</summary>
        Public Function jinchalMyungSeek(ByVal jinchal As String, ByVal ymd As String, Optional ByRef meonheo As String = "") As String
            Dim name = ""
            JinchalCheck2(jinchal, ymd, "", meonheo, name, "")
            Return name
        End Function

        Public Function doctorNameSeek(ByVal jinchal As String, ByVal ymd As String) As String
            Return jinchalMyungSeek(jinchal, ymd)
        End Function

        ''' <summary>Practitioner subject (doctor_kwamok), or "".</summary>
        Public Function KwamokSeek(ByVal con As IDbConnection, ByVal jinchal As String, ByVal ymd As String) As String
            Dim r = DoctorRow(con, jinchal, ymd)
            Return If(r Is Nothing, "", Trim(r("doctor_kwamok") & ""))
        End Function

        ''' <summary>
        ''' Practitioner in charge of an inpatient on ymd: last change up to that day in bsh
        ''' (cancelled bsh_dc '1' left out), or "".
        ''' </summary>
        Public Function bshJinchalSeek(ByVal con As IDbConnection, ByVal chart As String, ByVal ibymd As String, ByVal ymd As String) As String
            Dim dt = My_SELECT(con, "SELECT bsh_jinchal FROM bsh WHERE bsh_chart = @chart AND bsh_ibymd = @ibymd AND bsh_ymd <= @ymd " &
                               "AND IFNULL(bsh_dc, '') <> '1' ORDER BY bsh_ymd DESC LIMIT 1", WSREC.DBDir, New With {chart, ibymd, ymd})
            Return If(dt.Rows.Count = 0, "", Trim(dt.Rows(0)(0) & ""))
        End Function

        ''' <summary>
        ''' Practitioner combo: "code name" (value code) of those in use on ymd (date text); addAll
        ''' puts "00 전체" first.
        ''' </summary>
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

        ' -- Workplaces and usage --

        ''' <summary>Workplace name of a workplace code (jh), or "".</summary>
        Public Function SaupkihoNameSeek(ByVal con As IDbConnection, ByVal saupkiho As String, Optional ByVal dbName As String = "") As String
            Dim dt = My_SELECT(con, "SELECT jh_saupmyung FROM jh WHERE jh_saupkiho = @saupkiho LIMIT 1",
                               If(dbName = "", WSREC.DBDir, dbName), New With {.saupkiho = Trim(saupkiho & "")})
            Return If(dt.Rows.Count = 0, "", Trim(dt.Rows(0)(0) & ""))
        End Function

        ''' <summary>
        ''' Actual workplace name: when not in jh, the industrial accident workplace (company name
        ''' in bh, the latest).
        ''' </summary>
        Public Function SaupkihoNameSeek2(ByVal con As IDbConnection, ByVal saupkiho As String, Optional ByVal dbName As String = "") As String
            Dim name = SaupkihoNameSeek(con, saupkiho, dbName)
            If name <> "" Then Return name
            Dim dt = My_SELECT(con, "SELECT bh_upchemyung FROM bh WHERE bh_saupkiho = @saupkiho AND IFNULL(bh_upchemyung, '') <> '' " &
                               "ORDER BY bh_chymd DESC LIMIT 1", If(dbName = "", WSREC.DBDir, dbName), New With {.saupkiho = Trim(saupkiho & "")})
            Return If(dt.Rows.Count = 0, "", Trim(dt.Rows(0)(0) & ""))
        End Function

        ''' <summary>
        ''' Name in the br table: br_code joins the group (two digits) and the code (e.g. "09" +
        ''' auto insurer code). withCode gives "code name".
        ''' </summary>
        Public Function YongbupNameSeek(ByVal con As IDbConnection, ByVal gubun As String, ByVal code As String,
                                        Optional ByVal dbName As String = "", Optional ByVal withCode As Boolean = False) As String
            Dim dt = My_SELECT(con, "SELECT br_myung FROM br WHERE br_code = @brCode LIMIT 1", If(dbName = "", WSREC.DBDir, dbName),
                               New With {.brCode = Trim(gubun & "") & Trim(code & "")})
            Dim name = If(dt.Rows.Count = 0, "", Trim(dt.Rows(0)(0) & ""))
            Return If(withCode, Trim(code & "") & " " & name, name)
        End Function

        ''' <summary>Name of a br_code (group + code) as it is.</summary>
        Public Function brMyungSeek(ByVal brCode As String, Optional ByVal withCode As Boolean = False) As String
            Return YongbupNameSeek(myCon, Left(Trim(brCode & ""), 2), Mid(Trim(brCode & ""), 3), "", withCode)
        End Function

        ''' <summary>Treatment and claim history table (dd): hdd for oriental medicine.</summary>
        Public Function HistoryTableNameSeek(ByVal chart As String, ByVal hanbang As Boolean) As String
            Return If(hanbang, "hdd", "dd")
        End Function

        ' -- Base codes (dp): consignment institutions and the like. dp_chamgo holds rates (%) two
        ' digits each, dp_yoyangkiho that institution's number --

        ''' <summary>
        ''' Rate (%) and institution number (yoyangkiho) of a base code. Group 01 takes the first
        ''' two digits, 04~06 the digits of the type (04 1-2, 05 3-4, 06 5-6, 07 7-8, 08 9-10),
        ''' others all of dp_chamgo. 0 when the code is missing (yoyangkiho unchanged).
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
        ''' Price of a consignment line: the insurance price (jk_bodanga) of the code (ys/jk) on the
        ''' treatment date, or the current price (myDanga) when not in the price table.
        ''' </summary>
        Public Function dpDangaSeek(ByVal code As String, ByVal ymd As String, ByVal codeGubun As String, ByVal gasanGubun As String,
                                    ByVal dpYoyangKiho As String, ByVal myDanga As Double, ByVal dpGubun As String, ByVal dpCode As String) As Double
            Dim dt = My_SELECT(myCon, "SELECT jk_bodanga FROM jk WHERE jk_code = @code AND jk_ymd <= @ymd ORDER BY jk_ymd DESC LIMIT 1",
                               WSREC.DBDir, New With {.code = Trim(code & ""), .ymd = GetOnlyNumber(ymd)})
            If dt.Rows.Count = 0 OrElse Not IsNumeric(Trim(dt.Rows(0)(0) & "")) Then Return myDanga
            Return CDbl(Trim(dt.Rows(0)(0) & ""))
        End Function

        ' -- EDI item codes --

        ''' <summary>
        ''' EDI item of a statement: benefit kind gu 100/100 (3) gives item U, selective benefit (A
        ''' 100/50, B 100/80, D 100/30, E 100/90) that letter; the sub-item by code kind (yakgu) is
        ''' procedure 01, drug (3, 4, 5) 02, material (8) 03. Otherwise the fee item as it is.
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
        ''' Sets the EDI item (ehCode/emCode) of a treatment line from the fee item (hCode/mCode),
        ''' benefit kind (gu) and code kind (yakgu). The later arguments (planned and switch values)
        ''' are not used by this rule.
        ''' </summary>
        Public Sub hmCodeSeek(ByVal sde As String, ByVal symd As String, ByVal yuhyung As String, ByVal gongsang As String,
                              ByRef hCode As String, ByRef mCode As String, ByRef ehCode As String, ByRef emCode As String,
                              ByVal n1 As Double, ByVal n2 As Double, ByVal n3 As Double, ByVal n4 As Double, ByVal flag As String,
                              ByVal yakgu As String, ByVal gu As String, ByVal gasangu As String, ByVal sutakGu As String, ByVal yCode As String,
                              ParamArray ByVal etc() As Object)
            EDIHangMok(hCode, mCode, gu, yakgu, ehCode, emCode)
        End Sub

        ''' <summary>EDI item of an oriental medicine statement (same rule as hmCodeSeek).</summary>
        Public Sub hmCodeSeekH(ByVal sde As String, ByVal symd As String, ByVal yuhyung As String, ByVal gongsang As String,
                               ByRef hCode As String, ByRef mCode As String, ByRef ehCode As String, ByRef emCode As String,
                               ByVal n1 As Double, ByVal n2 As Double, ByVal n3 As Double, ByVal n4 As Double, ByVal flag As String,
                               ByVal yakgu As String, ByVal gu As String, ByVal gasangu As String, ByVal sutakGu As String, ByVal yCode As String,
                               ParamArray ByVal etc() As Object)
            EDIHangMok(hCode, mCode, gu, yakgu, ehCode, emCode)
        End Sub

        ''' <summary>
        ''' EDI item of an auto insurance statement: item (hang/mok) and benefit kind (gu), same
        ''' rule as hmCodeSeek.
        ''' </summary>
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
        ''' "1" for a newborn without a resident number (temporary number whose last six digits are
        ''' all 0), otherwise "0". Several patients share such a number, so callers also match the
        ''' name on "1".
        ''' </summary>
        Public Function BabyCheck(ByVal jumin As String, ByVal ymd As String) As String
            Dim j = GetOnlyNumber(jumin)
            Return If(j.Length = 13 AndAlso j.Substring(7) = "000000", "1", "0")
        End Function
    End Module

End Namespace
