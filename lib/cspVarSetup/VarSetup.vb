' Settings records: whole hospital (WSREC), per site (WKSREC), user (userRecord).
' cspModCommon.modCommon.SettingsLoad fills them.
Namespace cspVarSetup

    Public Module VarSetup
        ''' <summary>
        ''' Whole-hospital settings: DB names and folders from the settings file, SetupNNN from the
        ''' setup table (su_kwamok '00', su_no NNN).
        ''' </summary>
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
        ''' <summary>
        ''' Site (department) settings: the setup table rows whose su_kwamok is the site code.
        ''' </summary>
        Public Structure KwaSuRec
            Public Saup, Yoyangno, SYoyangNo, SaupNo, SangHo, Daepyo, ChungName, ChungJuminNo, Boho,
                   TelNo, Address, PostNo, EdiID, EdiAcceptID As String
            Public kSetup1, kSetup2, kSetup3, kSetup4, kSetup5, kSetup9, kSetup10, kSetup11, kSetup12,
                   kSetup13, kSetup14, kSetup18, kSetup19, kSetup20, kSetup21, kSetup22, kSetup28,
                   kSetup29, kSetup30 As String
        End Structure

        ''' <summary>Logged-in user.</summary>
        Public Structure userRecord
            Public ID, Name, Part, aPrint As String
            Public plogAuto As Long
        End Structure
    End Class

End Namespace
