' 설정 레코드: 병원 전체(WSREC), 사업장별(WKSREC), 사용자(userRecord). 값은 cspModCommon.modCommon.SettingsLoad 가 채운다.
Namespace cspVarSetup

    Public Module VarSetup
        ''' <summary>병원 전체 설정: DB 이름과 폴더는 설정 파일, SetupNNN 은 setup 테이블 (su_kwamok '00', su_no NNN).</summary>
        Public Class WSRECORD
            Public DBDir, JinryoDir, DiskDir, GdiskDir, MisDir, KichoDir As String
            Public EdiDir, EdiSendDir, EdiAcceptDir, DDDir As String
            Public HosName, Local, JungmyungPrt, UseChuna, preCheckSite, Saup, Ymd, Chart As String
            Public HanLocalYn, CityYn, HanbangYn, preCheckUsing, listAscending As Boolean
            Public Setup4, Setup5, Setup18, Setup24, Setup38, Setup39, Setup42, Setup50, Setup62, Setup63,
                   Setup74, Setup75, Setup77, Setup101, Setup104, Setup111, Setup113, Setup127, Setup153,
                   Setup155, Setup158, Setup159, Setup160, Setup162, Setup191, Setup202, Setup204, Setup206,
                   Setup237, Setup238, Setup239, Setup242 As String
        End Class
    End Module

    Public Class clsVarSetup
        ''' <summary>사업장(과) 설정: setup 테이블의 su_kwamok = 사업장 코드 행.</summary>
        Public Structure KwaSuRec
            Public Saup, Yoyangno, SYoyangNo, SaupNo, SangHo, Daepyo, ChungName, ChungJuminNo, Boho,
                   TelNo, Address, PostNo, EdiID, EdiAcceptID As String
            Public kSetup1, kSetup2, kSetup3, kSetup4, kSetup5, kSetup9, kSetup10, kSetup11, kSetup12,
                   kSetup13, kSetup14, kSetup18, kSetup19, kSetup20, kSetup21, kSetup22, kSetup28,
                   kSetup29, kSetup30 As String
        End Structure

        ''' <summary>로그인 사용자.</summary>
        Public Structure userRecord
            Public ID, Name, Part, aPrint As String
            Public plogAuto As Long
        End Structure
    End Class

End Namespace
