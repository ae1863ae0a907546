Option Strict Off
Option Explicit On

Partial Module modCheck
    ''' <summary>
    ''' Reads a chasulist row into a chasuListRecord. Fields without a column (Check, Etc1, Etc2, Etc4, Etc5) stay "".
    ''' </summary>
    Public Function clReadFromDr(ByVal dR As DataRow) As chasuListRecord
        ' Each column name below must exist in the row's table, or the DataRow indexer throws
        ' instead of returning a partial record.
        Dim tclR As New chasuListRecord
        tclR.Initialize()

        ' Appending "" turns a DBNull column into "" before conversion; Val then gives 0 for ""
        ' and reads only a leading number, so "12ab" gives 12.
        tclR.Auto = Val(dR("cl_auto") & "")
        ' Text columns are trimmed, so a value of only spaces is stored as "".
        tclR.Yh = Trim(dR("cl_yh") & "")
        tclR.Saup = Trim(dR("cl_saup") & "")
        tclR.Ym = Trim(dR("cl_ym") & "")
        tclR.Weibgu = Trim(dR("cl_weibgu") & "")
        tclR.Sde = Trim(dR("cl_sde") & "")
        tclR.Gubun = Trim(dR("cl_gubun") & "")
        tclR.Chasu = Trim(dR("cl_chasu") & "")
        tclR.Yuhyung = Trim(dR("cl_yuhyung") & "")
        tclR.jaboKiho = Trim(dR("cl_jabokiho") & "")
        tclR.Week = Trim(dR("cl_week") & "")
        tclR.Chunggu = Trim(dR("cl_chunggu") & "")
        tclR.Symd = Trim(dR("cl_symd") & "")
        tclR.Eymd = Trim(dR("cl_eymd") & "")
        tclR.Lock = Trim(dR("cl_lock") & "")
        ' CInt rounds the Val result to the nearest Integer with halves going to even, so "2.5"
        ' gives 2; a value beyond the Integer range throws.
        tclR.chungNO = CInt(Val(dR("cl_chungno") & ""))
        tclR.jupsuNO = Trim(dR("cl_jupsuno") & "")
        tclR.jupsuDate = Trim(dR("cl_jupsudate") & "")
        tclR.Dc = Trim(dR("cl_dc") & "")
        tclR.inUser = Trim(dR("cl_inuser") & "")
        tclR.upUser = Trim(dR("cl_upuser") & "")
        tclR.dcUser = Trim(dR("cl_dcuser") & "")
        tclR.inDate = Trim(dR("cl_indate") & "")
        tclR.upDate = Trim(dR("cl_update") & "")
        tclR.dcDate = Trim(dR("cl_dcdate") & "")
        tclR.Etc3 = Trim(dR("cl_etc3") & "")
        Return tclR
    End Function
End Module
