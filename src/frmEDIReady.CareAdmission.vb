' Builds a care-admission record for each gi row of the current deR saup and weibgu whose yuhyung
' is '05', in chart then dup order. Each record goes to Message4InAdmission, then to admNumberAdd.
' The result is True when no rows match or every row succeeds. It is False when the nmessage4in
' table is missing or any row fails.
Imports System.Data

Imports Newtonsoft
Imports Newtonsoft.Json
Imports MySql.Data.MySqlClient

Imports cspCalculateStructure.clsCalculateStructure

Imports ComPublic.clsRtns
Imports ComPublic.clsRtnNumber

Imports cspModels

Imports cspModCommon.modCommon
Imports cspModComRecord.modCRecClass
Imports cspModComSpread.modCSpdFunction

Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form

    Public Function careAdmission(Yoyangkiho As String, Optional ByVal notAdmission As Boolean = False) As Boolean
        Dim Message4In As New message4InRecord
        Dim IDT As DataTable
        Dim SqlText As String
        Dim giDt As DataRow

        SqlText = " SELECT *, " & Decryptsql("gi_jumin", "gijumin") & " FROM gi" & deR.dbGFile & " "
        SqlText = SqlText & ControlChars.CrLf & " WHERE gi_saup = '" & MySqlHelper.EscapeString(deR.dbSaup & "") & "' "
        SqlText = SqlText & ControlChars.CrLf & " AND gi_weibgu = '" & MySqlHelper.EscapeString(deR.dbWeibgu & "") & "' "
        SqlText = SqlText & vbCrLf & " AND gi_yuhyung = '05' "
        SqlText = SqlText & vbCrLf & " ORDER BY gi_chart ASC, gi_dup ASC "

        IDT = My_SELECT(myCon, SqlText, deR.dbGDbName)
        ' With no matching rows it returns True before the nmessage4in check, so a missing table
        ' goes unreported.
        If IDT.Rows.Count = 0 Then
            IDT = Nothing
            Return True
        End If

        If TableExist(myCon, "", WSREC.DBDir, "nmessage4in", False) = False Then
            Msg("의료급여 진료확인리스트가 없읍니다.!!" & ControlChars.CrLf &
                "재 검색해 주세요.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        ' One Message4In instance is reused; every field is overwritten on each pass, so nothing
        ' carries over between rows.
        For Each giDt In IDT.Rows
            Message4In.Week = Trim(giDt("gi_week") & "")
            Message4In.Saup = Trim(giDt("gi_saup") & "")
            Message4In.Weibgu = Trim(giDt("gi_weibgu") & "")
            Message4In.Chart = Trim(giDt("gi_chart") & "")
            Message4In.Yuhyung = Trim((giDt("gi_yuhyung") & ""))
            Message4In.Ibymd = Trim(giDt("gi_ibymd") & "")
            Message4In.Chymd = Trim(giDt("gi_chymd") & "")
            Message4In.Teymd = Trim(giDt("gi_teymd") & "")
            Message4In.Jabo = Trim(giDt("gi_etc1") & "")
            Message4In.Suname = Trim(giDt("gi_suname") & "")
            Message4In.Jumin = DecryptValue(Trim(giDt("gijumin") & ""), Trim(giDt("gi_enctype") & ""))
            Message4In.ackGubun = Trim(giDt("gi_ackgubun") & "")
            ' CInt throws if gi_dup is DBNull, unlike the other fields.
            Message4In.giDup = CInt(giDt("gi_dup"))
            Message4In.Sutak = Trim(giDt("gi_sutak") & "")
            Message4In.Yulaek = Trim(giDt("gi_yulaek") & "")

            ' The first failing row stops the loop, and earlier rows have already been through
            ' admNumberAdd.
            If Message4InAdmission(Message4In, Yoyangkiho, notAdmission) = False Then
                IDT = Nothing
                Return False
            End If
            admNumberAdd(Message4In)

        Next
        IDT = Nothing
        Return True
    End Function
End Class
