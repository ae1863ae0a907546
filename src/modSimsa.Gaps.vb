Option Strict Off
Option Explicit On

Imports cspCalculateStructure.clsCalculateStructure
Imports cspModCommon.modCommon

Partial Module modSimsa

    ''' <summary>
    ''' 수가코드(ys/jk, 한방이면 hys/hjk)의 Ymd 기준 최근 단가 자료로 진료내역 한 줄의 코드 항목을 채운다.
    ''' 약수가 항/목(Etc1/Etc2)은 ys_hmcode 앞 2자리/다음 2자리. 코드가 없으면 False.
    ''' </summary>
    Public Function ysCodeRead(ByRef gnR As gnRecord, ByVal ysCode As String, ByVal Ymd As String, Optional ByVal tHanbang As Boolean = False) As Boolean
        Dim sql As String = " SELECT y.ys_code, y.ys_yakgu, y.ys_hmcode, j.jk_ycode, j.jk_kormyung, j.jk_bodanga, j.jk_bogu, j.jk_bogasan, j.jk_ymd " &
                            " FROM " & If(tHanbang, "hys", "ys") & " y, " & If(tHanbang, "hjk", "jk") & " j " &
                            " WHERE y.ys_code = j.jk_code AND y.ys_code = @Code AND j.jk_ymd <= @Ymd ORDER BY j.jk_ymd DESC LIMIT 1 "
        Dim dt As DataTable = My_SELECT(myCon, sql, WSREC.DBDir, New With {.Code = Trim(ysCode), .Ymd = Trim(Ymd)})
        If dt.Rows.Count < 1 Then Return False

        Dim r As DataRow = dt.Rows(0)
        Dim hmCode As String = Trim(r("ys_hmcode") & "")
        gnR.Initialize()
        gnR.ysCode = Trim(r("ys_code") & "")
        gnR.Myung = Trim(r("jk_kormyung") & "")
        gnR.yCode = Trim(r("jk_ycode") & "")
        gnR.Yakgu = Trim(r("ys_yakgu") & "")
        gnR.Etc1 = Left(hmCode, 2) : gnR.ohCode = gnR.Etc1 : gnR.hCode = gnR.Etc1
        gnR.Etc2 = Mid(hmCode, 3, 2) : gnR.omCode = gnR.Etc2 : gnR.mCode = gnR.Etc2
        gnR.Etc6 = Trim(r("jk_bogu") & "")
        gnR.Gasangu = Trim(r("jk_bogasan") & "")
        gnR.Danga = Val(r("jk_bodanga") & "")
        gnR.Jkymd = Trim(r("jk_ymd") & "")
        gnR.overNot = overNotSeek(gnR.ysCode, tHanbang)
        Return True
    End Function

    ''' <summary>
    ''' 심사추가 저장 전 환자상태: 입력된 상병의 특정기호(V/F/S코드), 상해외인, 혈액투석(V001) 여부와 나이를
    ''' 본인부담 계산용 스위치(scR.swR)에 둔다.
    ''' </summary>
    Public Sub patientConditionCheckOnSimsa(ByRef odeR As DBEntri, ByRef scR As simsaCheckRecord, ByVal clsCalculate As Object)
        Dim specialCode As String = "", Sanghae As String = "", vCode As String = ""
        Dim Weibgu As String = scR.giR.Weibgu

        specialCheckOnSimsa(scR.gsR, scR.Symd, specialCode, Weibgu, Sanghae, vCode)
        scR.swR.vsCode = specialCode
        scR.swR.vCode = vCode
        scR.swR.Tusukyn = If(specialExistOnSimsa(scR.gsR, Weibgu, scR.Symd, "V001"), "Y", "N")
        scR.swR.Nai = CInt(Val(scR.giR.Age))
        scR.swR.Hanbang = scR.Hanbang
    End Sub

    ''' <summary>
    ''' 심사추가 급여계산 준비: 수진자(wjR)·입원(itR) 정보를 명세서에서 옮기고, 진료내역을 합해 총액(totR)과
    ''' 투약일수를 만든다. 급여(급여구분 0)만 총진료비에, 진찰료(항 01)는 따로, 상한차액은 모두 더한다.
    ''' </summary>
    Public Sub bonCalculateReadyOnSimsa(ByRef odeR As DBEntri, ByRef scR As simsaCheckRecord, ByVal clsCalculate As Object)
        With scR.wjR
            .Jongbl = scR.giR.Jongbl : .Jumin = scR.giR.Jumin : .Sex = scR.giR.Sex
            .Suname = scR.giR.Suname : .BirthDay = scR.giR.birthDay
        End With
        With scR.itR
            .Chart = scR.giR.Chart : .Yuhyung = scR.giR.Yuhyung : .Ibymd = scR.giR.Ibymd
            .Chungymd = scR.giR.Chymd : .Teymd = scR.giR.Teymd
        End With

        scR.toyakIlsu = 0
        For i As Integer = 1 To UBound(scR.gnR)
            With scR.gnR(i)
                scR.totR.drugMargin += .drugMargin
                If Trim(.Gu) <> "" AndAlso Trim(.Gu) <> "0" Then Continue For
                scR.totR.chongKumak += .Kumak
                If Trim(.hCode) = "01" Then scR.totR.jinKumak += .Kumak
                ' 내복약(코드구분 3)의 가장 긴 총투가 투약일수
                If Trim(.Yakgu) = "3" AndAlso .Chongto > scR.toyakIlsu Then scR.toyakIlsu = .Chongto
            End With
        Next
        scR.giR.Chong = scR.totR.chongKumak
    End Sub

End Module
