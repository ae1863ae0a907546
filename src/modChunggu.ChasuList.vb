Imports cspModCommon.modCommon

Partial Module modChunggu
    ''' <summary>
    ''' Registers one claim batch line in chasulist. When a line with the same key
    ''' (western/oriental, site, year-month, in/out, sde, gubun, batch, type, week, claim) exists,
    ''' none is added: with exExist (rebuilt from the statement tables) it stays, otherwise only its
    ''' period and editor change. With AChasu (additional claim batch) that batch is registered;
    ''' addChunggu marks it as an additional claim (cl_etc3 = '1').
    ''' </summary>
    Public Sub chasuListTableInsert(ByVal Yh As String, ByVal Saup As String, ByVal Ym As String, ByVal Weibgu As String,
                                    ByVal Sde As String, ByVal Gubun As String, ByVal Chasu As String, ByVal Yuhyung As String,
                                    ByVal Week As String, ByVal Chunggu As String, ByVal Symd As String, ByVal Eymd As String,
                                    ByVal HospID As String, ByVal AChasu As String, ByVal addChunggu As Boolean, ByVal exExist As Boolean)
        TableExist(myCon, "", WSREC.DBDir, "chasulist", True)

        Dim prm = New With {.Yh = If(UCase(Yh) = "H" Or Yh = "1", "1", "0"), .Saup = Trim(Saup), .Ym = Trim(Ym), .Weibgu = Trim(Weibgu),
                            .Sde = Trim(Sde), .Gubun = Trim(Gubun), .Chasu = Trim(If(Trim(AChasu) <> "", AChasu, Chasu)),
                            .Yuhyung = Trim(Yuhyung), .Week = Trim(Week), .Chunggu = Trim(Chunggu), .Symd = Trim(Symd),
                            .Eymd = Trim(Eymd), .Etc3 = If(addChunggu, "1", "0"), .User = cUsrR.ID}
        Const keyWhere As String = " WHERE cl_yh = @Yh AND cl_saup = @Saup AND cl_ym = @Ym AND cl_weibgu = @Weibgu AND cl_sde = @Sde " &
                                   " AND cl_gubun = @Gubun AND cl_chasu = @Chasu AND cl_yuhyung = @Yuhyung AND cl_week = @Week " &
                                   " AND cl_chunggu = @Chunggu AND cl_dc <> '1' "

        If My_SELECT(myCon, "SELECT cl_auto FROM chasulist " & keyWhere, WSREC.DBDir, prm).Rows.Count > 0 Then
            If Not exExist Then
                My_EXECUTE(myCon, "UPDATE chasulist SET cl_symd = IF(@Symd = '', cl_symd, @Symd), cl_eymd = IF(@Eymd = '', cl_eymd, @Eymd), " &
                                  " cl_upuser = @User, cl_update = NOW() " & keyWhere, WSREC.DBDir, prm)
            End If
            Exit Sub
        End If

        My_EXECUTE(myCon, "INSERT INTO chasulist (cl_yh, cl_saup, cl_ym, cl_weibgu, cl_sde, cl_gubun, cl_chasu, cl_yuhyung, cl_week, " &
                          " cl_chunggu, cl_symd, cl_eymd, cl_etc3, cl_lock, cl_dc, cl_inuser, cl_indate) " &
                          " VALUES (@Yh, @Saup, @Ym, @Weibgu, @Sde, @Gubun, @Chasu, @Yuhyung, @Week, @Chunggu, @Symd, @Eymd, @Etc3, '0', '0', @User, NOW())",
                   WSREC.DBDir, prm)
    End Sub
End Module
