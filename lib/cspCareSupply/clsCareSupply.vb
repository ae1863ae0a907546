' Stand-in for the medical-aid eligibility service (eligibility check and treatment confirmation,
' not available here):
' it answers only from local tables in the main database (caresupply: eligibility and benefit restriction,
' careapproval: confirmation numbers) and otherwise says "not available" (False). The service address
' and keys (Setup158/159/160/62/63) are accepted and not used.
Imports System.Data
Imports cspModCommon.modCommon

Namespace cspCareSupply

    Public Class clsCareSupply

        ' Eligibility: resident number and period (cs_symd ~ cs_eymd, a blank end date runs on), with the
        ' benefit restriction date and kind (blank: none). The registration text is a comma-separated list.
        Private Const QualifyDdl As String = "CREATE TABLE IF NOT EXISTS caresupply (cs_jumin VARCHAR(20) NOT NULL, cs_symd VARCHAR(8) NOT NULL, " &
            "cs_eymd VARCHAR(8) DEFAULT '', cs_yuhyung VARCHAR(2) DEFAULT '', cs_jongbl VARCHAR(2) DEFAULT '', cs_saupkiho VARCHAR(20) DEFAULT '', " &
            "cs_gongsang VARCHAR(2) DEFAULT '', cs_chymd VARCHAR(8) DEFAULT '', " &
            "cs_resymd VARCHAR(8) DEFAULT '', cs_resgubun VARCHAR(2) DEFAULT '', cs_disregprson TEXT, PRIMARY KEY (cs_jumin, cs_symd))"
        ' Treatment confirmation number issued per resident number and claim start date
        Private Const ApprovalDdl As String = "CREATE TABLE IF NOT EXISTS careapproval (ca_jumin VARCHAR(20) NOT NULL, ca_chymd VARCHAR(8) NOT NULL, " &
            "ca_admnumber VARCHAR(30) NOT NULL, PRIMARY KEY (ca_jumin, ca_chymd))"

        ''' <summary>
        ''' Eligibility check (message 1): returns the patient's eligibility on Ymd. Without a row,
        ''' False with "조회불가", resGubun "9" and no restriction date.
        ''' </summary>
        Public Function SendMessage1In(ByVal con As IDbConnection, ByVal Url As String, ByVal Yoyangno As String, ByVal Jumin As String,
                                       ByVal Suname As String, ByVal Ymd As String, ByVal Jinchal As String, ByVal motherJumin As String,
                                       ByVal motherName As String, ByVal Key1 As String, ByVal Key2 As String, ByVal Key3 As String, ByVal Key4 As String,
                                       ByRef Yuhyung As String, ByRef Jongbl As String, ByRef Saupkiho As String, ByRef Gongsang As String,
                                       ByRef Chymd As String, ByRef Symd As String, ByRef Eymd As String, ByRef Resymd As String,
                                       ByRef resGubun As String, ByRef disRegPrsonText As String) As Boolean
            My_EXECUTE(con, QualifyDdl, WSREC.DBDir)
            ' A newborn is looked up under the mother's eligibility
            Dim who As String = If(Trim(motherJumin) <> "", Trim(motherJumin), Trim(Jumin))
            Dim dt As DataTable = My_SELECT(con, "SELECT * FROM caresupply WHERE cs_jumin = @Jumin AND cs_symd <= @Ymd " &
                                            "AND (cs_eymd = '' OR cs_eymd >= @Ymd) ORDER BY cs_symd DESC LIMIT 1", WSREC.DBDir,
                                            New With {.Jumin = who, .Ymd = Trim(Ymd)})
            If dt.Rows.Count = 0 Then
                Resymd = "" : resGubun = "9"
                disRegPrsonText = "조회불가"
                Return False
            End If
            Dim r As DataRow = dt.Rows(0)
            Yuhyung = r("cs_yuhyung") & "" : Jongbl = r("cs_jongbl") & "" : Saupkiho = r("cs_saupkiho") & ""
            Gongsang = r("cs_gongsang") & "" : Chymd = r("cs_chymd") & "" : Symd = r("cs_symd") & "" : Eymd = r("cs_eymd") & ""
            Resymd = r("cs_resymd") & "" : resGubun = r("cs_resgubun") & ""
            disRegPrsonText = r("cs_disregprson") & ""
            Return True
        End Function

        ''' <summary>
        ''' Treatment confirmation (message 3): returns the confirmation number (admNumber) of the
        ''' claim. False when none was issued.
        ''' </summary>
        Public Function SendMessage3In(ByVal con As IDbConnection, ByVal Url As String, ByVal Auto As Double, ByVal Saup As String,
                                       ByVal Weibgu As String, ByVal Chart As String, ByVal Yuhyung As String, ByVal Ibymd As String,
                                       ByVal Chymd As String, ByVal Teymd As String, ByVal Jabo As String, ByVal CalDate As String,
                                       ByVal Yoyangkiho As String, ByVal Jumin As String, ByVal Suname As String, ByVal Ilsu As Integer,
                                       ByVal toyakIlsu As Integer, ByVal bonKumak As Double, ByVal dmdKumak As Double, ByVal chungKumak As Double,
                                       ByVal skCode As String, ByVal disNumber As String, ByVal Key1 As String, ByVal Key2 As String,
                                       ByVal Key3 As String, ByVal Key4 As String, ByRef admNumber As String,
                                       Optional ByRef resGubun As String = "", Optional ByRef resMessage As String = "",
                                       Optional ByVal Kwamok As String = "", Optional ByVal inGubun As String = "",
                                       Optional ByVal GyobuYN As String = "", Optional ByVal admProgram As String = "") As Boolean
            Return ApprovalSeek(con, Jumin, Chymd, admNumber, resGubun, resMessage)
        End Function

        ''' <summary>
        ''' Cancel or change of a confirmation (message 5): True when that confirmation number was
        ''' issued.
        ''' </summary>
        Public Function SendMessage5In(ByVal con As IDbConnection, ByVal Url As String, ByVal Auto As Double, ByVal Chymd As String,
                                       ByVal admNumber As String, ByVal Yoyangkiho As String, ByVal Jumin As String, ByVal Suname As String,
                                       ByVal Key1 As String, ByVal Key2 As String, ByVal Key3 As String, ByVal Key4 As String) As Boolean
            Dim found As String = ""
            Return ApprovalSeek(con, Jumin, Chymd, found, "", "") AndAlso found = Trim(admNumber)
        End Function

        Private Function ApprovalSeek(ByVal con As IDbConnection, ByVal Jumin As String, ByVal Chymd As String, ByRef admNumber As String,
                                      ByRef resGubun As String, ByRef resMessage As String) As Boolean
            My_EXECUTE(con, ApprovalDdl, WSREC.DBDir)
            Dim dt As DataTable = My_SELECT(con, "SELECT ca_admnumber FROM careapproval WHERE ca_jumin = @Jumin AND ca_chymd = @Chymd",
                                            WSREC.DBDir, New With {.Jumin = Trim(Jumin), .Chymd = Trim(Chymd)})
            If dt.Rows.Count = 0 Then
                resGubun = "9" : resMessage = "의료급여 진료확인 서비스를 사용할 수 없습니다."
                Return False
            End If
            admNumber = dt.Rows(0)("ca_admnumber") & ""
            resGubun = "0" : resMessage = ""
            Return True
        End Function

    End Class

End Namespace
