''' <summary>
''' Reads rows from a gi-prefixed table chosen by the gFile suffix and, for each row, builds one
''' CreateChDto and passes it to UploadCh. The child lists of each DTO come from four helper queries
''' against the matching gn, ge, gs and gc tables. Each helper filters by the same eight key values
''' taken from the gi row. All queries share the one connection held in _db, so the instance must
''' stay undisposed while APISendUpload runs, and Dispose releases that connection once.
''' </summary>
Public Class APISendRepository
    Implements IDisposable

    ''' <summary>
    ''' Created with the instance and used by every query through Conn; Dispose sets it to Nothing,
    ''' so a disposed instance cannot run queries again.
    ''' </summary>
    Private _db As New cspModCommon.CsMaria("mysql")
    Private ReadOnly Property Conn As MySql.Data.MySqlClient.MySqlConnection
        Get
            Return _db.Conn
        End Get
    End Property

    '// 보양원 서비스정의
    Public Sub APISendUpload(dbName As String, gFile As String,
                                Optional tHanbang As Boolean = False,
                                Optional Week As String = "",
                                Optional Yuhyung As String = "")
        '// 인터페이스 준비 
        Dim gi = "gi" & gFile
        ' Each table name is a prefix plus gFile, so a gFile of "X12" gives giX12, gnX12, gsX12,
        ' gcX12 and geX12.
        Dim gn = "gn" & gFile '// 요양보험
        Dim gs = "gs" & gFile
        Dim gc = "gc" & gFile
        Dim ge = "ge" & gFile '// 특별교부금
        Dim sql As String
        '// 수급자 번호 복호화 정의 
        sql = $" SELECT *, {cspModCommon.modCommon.Decryptsql("gi_jumin", "gijumin")} FROM {gi}
     WHERE 1=1 "
        '// 주차
        If Trim(Week) <> "" Then
            ' Week and Yuhyung are always in the parameter object, but each is referenced only
            ' when its trimmed value is non-blank, so an empty argument means no filter on that
            ' column.
            sql &= vbLf & " AND gi_week = @Week "
        End If
        '// 유형
        If Trim(Yuhyung) <> "" Then
            sql &= vbLf & " AND gi_yuhyung = @Yuhyung "
        End If
        For Each rData In cspModCommon.modCommon.DpQuery(Of cspModels.GData.Gi)(Conn, sql, New With {Week, Yuhyung}, dbName)
            '// 전송할 데이터 정의 
            '// Tag < CreateChDto >
            '// 기본자료
            Dim fiYmd As String = If(rData.Weibgu = "1", rData.Etc4, "")
            Dim ibYmd As String = If(rData.Weibgu = "1", rData.IbYmd, "")
            Dim chYmd As String = If(rData.Weibgu = "1", rData.ChYmd, rData.InYmd) '// 실적기준 월 
            Dim teYmd As String = If(rData.Weibgu = "1", rData.TeYmd, "")
            Dim age As Integer, sex As String = ""
            ' Age is computed against chYmd from the first three characters of NaiGaesan2's
            ' result. Val reads only the leading digits, so a result starting "45 " gives 45 and a
            ' non-numeric start gives 0.
            age = CInt(Val(Left(cspModCommon.modCommon.NaiGaesan2(chYmd, rData.GiJumin, sex), 3)))
            Dim birthDay As String = modCheck.birthDaySeek(rData.GiJumin)
            Dim Info As New cspRefInterface.Models.InfoDto With {.Age = age, .Birthday = birthDay, .Sex = sex}
            Dim Jy As New List(Of cspRefInterface.Models.JyDto)
            ' getGn rows are added before getGe rows, so the Wonnae True items come first in Jy.
            getGn(dbName, gn, rData, Jy)
            getGe(dbName, ge, rData, Jy)
            Dim Sk As New List(Of cspRefInterface.Models.SkDto)
            getGs(dbName, gs, rData, Sk)
            Dim Jc As New List(Of cspRefInterface.Models.JcDto)
            getGc(dbName, gc, rData, Jc)
            ' Gubun and Chasu are the second and third characters of gFile, so "X12" yields "1"
            ' and "2". Ykiho is looked up by Saup converted with CInt, which throws if Saup is not
            ' numeric.
            Dim dtoData As New cspRefInterface.Models.CreateChDto With {
                .Hanbang = tHanbang,
                .Ykiho = cspModCommon.modCommon.WKSREC(CInt(rData.Saup)).Yoyangno,
                .Gubun = Mid(gFile, 2, 1),
                .Chasu = Mid(gFile, 3, 1),
                .Week = rData.Week,
                .Saup = rData.Saup,
                .Weibgu = rData.Weibgu,
                .Chart = rData.Chart,
                .Yuhyung = rData.Yuhyung,
                .Ackgubun = rData.Ackgubun,
                .Dup = rData.Dup,
                .Fibymd = fiYmd,                                '//	꾸려진일자 char10 "Y"인 경우 필수
                .Ibymd = ibYmd,                                 '//	수급개시일자 char10 "Y"인 경우 필수
                .Symd = chYmd,                                   '//실적기준월
                .Eymd = teYmd,                                  '//	수급종결일자 char10 "Y"인 경우 필수
                .Info = Info,
                .Jy = Jy,
                .Sk = Sk,
                .Jc = Jc
            }
            ' The error callback writes a failed upload to the error log, and the loop goes on to
            ' the next record.
            cspModCommon.modCommon.Ref.CspLogs.UploadCh(dtoData, Sub(ex) cspModCommon.modCommon.Ref.CspLogs.LoggingErrorAsync(ex))
        Next
    End Sub
    ''' <summary>
    ''' Appends gn rows linked to the gi row, with gn_gidup matched to the gi Dup and yakgu '0' rows
    ''' skipped, in gn_dup order, as Wonnae True items with their fields copied unchanged.
    ''' </summary>
    Private Sub getGn(dbName As String, gnTbl As String, gi As cspModels.GData.Gi,
                      jy As List(Of cspRefInterface.Models.JyDto))
        Dim sql As String = $" SELECT * FROM {gnTbl}
      WHERE gn_week = @Week
      AND gn_saup = @Saup
      AND gn_weibgu = @Weibgu
      AND gn_chart = @Chart
      AND gn_yuhyung = @Yuhyung
      AND gn_ackgubun = @Ackgubun
      AND gn_inymd = @InYmd
      AND gn_gidup = @Dup 
      AND gn_yakgu <> '0' 
      ORDER BY gn_dup ASC "
        Dim prm = New With {gi.Week, gi.Saup, gi.Weibgu, gi.Chart, gi.Yuhyung, gi.Ackgubun, gi.InYmd, gi.Dup}
        For Each rData In cspModCommon.modCommon.DpQuery(Of cspModels.GData.Gn)(Conn, sql, prm, dbName)
            Dim result As New cspRefInterface.Models.JyDto With {.Wonnae = True,
                .Ycode = rData.Ycode, .Myung = rData.Myung,
                .GnDup = rData.Dup, .Ilto = rData.Ilto, .Haesu = rData.Haesu,
                .Chongto = rData.Chongto, .Htoyak = rData.Toyak, .Yakgu = rData.Yakgu
            }
            jy.Add(result)
        Next
    End Sub
    ''' <summary>
    ''' Uses the same linkage as getGn but orders by date, gyobu and dup, and marks each item Wonnae
    ''' False with Yakgu forced to "3". Ilto is sent as Ilto times Haesu rounded to four places,
    ''' while Htoyak keeps the raw Ilto, so Ilto 0.5 and Haesu 3 give Ilto 1.5 and Htoyak 0.5.
    ''' </summary>
    Private Sub getGe(dbName As String, geTbl As String, gi As cspModels.GData.Gi,
                      jy As List(Of cspRefInterface.Models.JyDto))
        Dim sql As String = $" SELECT * FROM {geTbl}
      WHERE ge_week = @Week
      AND ge_saup = @Saup
      AND ge_weibgu = @Weibgu
      AND ge_chart = @Chart
      AND ge_yuhyung = @Yuhyung
      AND ge_ackgubun = @Ackgubun
      AND ge_inymd = @InYmd
      AND ge_gidup = @Dup 
      AND ge_yakgu <> '0' 
      ORDER BY ge_ymd, ge_gyobu, ge_dup ASC "
        Dim prm = New With {gi.Week, gi.Saup, gi.Weibgu, gi.Chart, gi.Yuhyung, gi.Ackgubun, gi.InYmd, gi.Dup}
        For Each rData In cspModCommon.modCommon.DpQuery(Of cspModels.GData.Ge)(Conn, sql, prm, dbName)
            Dim result As New cspRefInterface.Models.JyDto With {
                .Wonnae = False,
                .Ycode = rData.Ycode, .Myung = rData.YsMyung,
                .GnDup = rData.Dup,
                .Ilto = cspModCommon.modCommon.RoundD(rData.Ilto * rData.Haesu, 4),
                .Haesu = rData.Haesu,
                .Chongto = rData.Chongto, .Htoyak = rData.Ilto, .Yakgu = "3"
            }
            jy.Add(result)
        Next
    End Sub
    ''' <summary>
    ''' Collects gs rows for the same eight keys into sk in gs_dup order, with no yakgu filter; Etc3
    ''' supplies the name.
    ''' </summary>
    Private Sub getGs(dbName As String, gsTbl As String, gi As cspModels.GData.Gi,
                      sk As List(Of cspRefInterface.Models.SkDto))
        Dim sql As String = $" SELECT * FROM {gsTbl}
      WHERE gs_week = @Week
      AND gs_saup = @Saup
      AND gs_weibgu = @Weibgu
      AND gs_chart = @Chart
      AND gs_yuhyung = @Yuhyung
      AND gs_ackgubun = @Ackgubun
      AND gs_inymd = @InYmd
      AND gs_gidup = @Dup 
      ORDER BY gs_dup ASC "
        Dim prm = New With {gi.Week, gi.Saup, gi.Weibgu, gi.Chart, gi.Yuhyung, gi.Ackgubun, gi.InYmd, gi.Dup}
        For Each rData In cspModCommon.modCommon.DpQuery(Of cspModels.GData.Gs)(Conn, sql, prm, dbName)
            Dim result As New cspRefInterface.Models.SkDto With {
                .Code = rData.Skcode, .Myung = rData.Etc3, .Ymd = rData.Ymd, .Result = rData.Result,
                .SpecialCode = rData.Specialcode
            }
            sk.Add(result)
        Next
    End Sub
    Private Sub getGc(dbName As String, gcTbl As String, gi As cspModels.GData.Gi,
                      jc As List(Of cspRefInterface.Models.JcDto))
        Dim sql As String = $" SELECT * FROM {gcTbl}
      WHERE gc_week = @Week
      AND gc_saup = @Saup
      AND gc_weibgu = @Weibgu
      AND gc_chart = @Chart
      AND gc_yuhyung = @Yuhyung
      AND gc_ackgubun = @Ackgubun
      AND gc_inymd = @InYmd
      AND gc_gidup = @Dup 
      ORDER BY gc_dup ASC "
        Dim prm = New With {gi.Week, gi.Saup, gi.Weibgu, gi.Chart, gi.Yuhyung, gi.Ackgubun, gi.InYmd, gi.Dup}
        For Each rData In cspModCommon.modCommon.DpQuery(Of cspModels.GData.Gc)(Conn, sql, prm, dbName)
            ' Wonnae is False only when Spgubun is exactly "3", and True for any other value.
            Dim yakCheck As Boolean = rData.Spgubun <> "3"
            Dim result As New cspRefInterface.Models.JcDto With {
                .SpGubun = rData.Spgubun,
                .SpCode = rData.Spcode,
                .Chamgo = rData.Chamgo,
                .GnDup = rData.Dup,
                .Wonnae = yakCheck
            }
            jc.Add(result)
        Next
    End Sub

#Region "IDisposable Support"
    ''' <summary>
    ''' After the first Dispose this flag is True, so later calls do nothing.
    ''' </summary>
    Private disposedValue As Boolean ' 중복 호출을 검색하려면

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not disposedValue Then
            If disposing Then
                _db.Dispose()
                _db = Nothing
            End If
            disposedValue = True
        End If
    End Sub

    ' Visual Basic에서 삭제 가능한 패턴을 올바르게 구현하기 위해 추가된 코드입니다.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 이 코드를 변경하지 마세요. 위의 Dispose(disposing As Boolean)에 정리 코드를 입력하세요.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
