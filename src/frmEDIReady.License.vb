Imports System.Data.Odbc
Imports cspModCommon.modCommon

Partial Public Class frmEDIReady
    ''' <summary>
    ''' Copies the claim program approval number registered on the maker's server (CPM) that applies
    ''' to the claim month (Ym) (pl_etc1 = first month) into this hospital's programlicense. Without
    ''' a connection to the server nothing is written (licenseSeek still refuses).
    ''' </summary>
    Private Sub licenseAdd(ByVal Ym As String)
        Dim ODBC_myCon As OdbcConnection = Nothing
        If UCase(Strings.Left(ServerConnect(ODBC_myCon, "3306", ""), 1)) <> "Y" Then Exit Sub

        Try
            Dim dt As DataTable = ODBC_SELECT(ODBC_myCon, "SELECT pl_yh, pl_local, pl_gubun, pl_version, pl_license, pl_etc1, pl_etc2, pl_etc3 FROM programlicense", "CPM")
            For Each r As DataRow In dt.Rows
                If r("pl_etc1") & "" > Ym Then Continue For
                plTableAdd(r("pl_yh") & "", r("pl_local") & "", r("pl_gubun") & "", r("pl_version") & "", r("pl_license") & "", r("pl_etc1") & "", r("pl_etc2") & "", r("pl_etc3") & "")
            Next
        Catch ex As Exception
            ErrLog2("licenseAdd " & ex.Message, False)
        Finally
            If ODBC_myCon.State = ConnectionState.Open Then ODBC_myCon.Close()
        End Try
    End Sub
End Class
