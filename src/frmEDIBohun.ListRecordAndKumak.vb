' Gathers claim data into one list record. simsaChasuSeek looks up the review round, mc number and
' claim number by the record's acNumber, in f0202 or f0602 depending on Yuhyung.
' getAccumulateKumak finds earlier ich periods of the same chart, admission date and type, and
' hands each one to getChungKumak. getChungKumak finds the chasulist rounds for that period's end
' month. getGiKumak then reads one gi row per round and adds its amounts and date span into the
' record, which is passed ByRef all the way down so each step writes into the caller's copy.
Imports cspChungGu.modChunggu
Imports cspModCommon
Imports cspModels
Imports cspModels.GData
Imports cspModels.Cs2002
Imports cspModels.Cs2002.EntriPublic
Imports MySql.Data.MySqlClient

Partial Public Class frmEDIBohun
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "private Sub simsaChasu(ByVal Ymd As String)에서 사용중"
    Private Structure DayMatrix
        Dim Yoil() As String
    End Structure

    ''' <summary>
    ''' One list row. As a Structure it is copied on assignment, which is why the methods below take
    ''' it ByRef.
    ''' </summary>
    Private Structure BohunListRecord
        Dim Week As String
        Dim Saup As String
        Dim Weibgu As String
        Dim Chart As String
        Dim Yuhyung As String
        Dim ackGubun As String
        Dim Inymd As String
        Dim Dup As Long
        Dim Ilyun As Long
        Dim BohunNO As String
        Dim Bohun As String
        Dim Suname As String
        Dim Jumin As String
        Dim Kwamok As String
        Dim kwaMyung As String
        Dim skCode As String
        Dim skMyung As String
        Dim Ilsu As Long
        ''' <summary>
        ''' Chong, Chung, Bon and BohunKumak are running totals that getGiKumak adds to, so they
        ''' must start at zero or already hold amounts meant to be included.
        ''' </summary>
        Dim Chong As Double
        Dim Chung As Double
        Dim Bon As Double
        Dim BohunKumak As Double
        Dim Ym As String
        Dim Yoyangkiho As String
        Dim jKumak As Double
        Dim jSayu As String
        Dim jSayuName As String
        Dim sSimsaKumak As Double
        Dim Kwangye As String
        Dim Age As String
        Dim Bigo As String
        Dim ChugguNO As String
        Dim sChasu As String
        Dim mcNumber As String
        Dim acNumber As String
        Dim mIlyun As String
        Dim Jinchal As String
        Dim doctorName As String
        Dim sChongKumak As Double
        Dim sChungKumak As Double
        Dim sBonKumak As Double
        Dim sbohunKumak As Double
        Dim Ibymd As String
        Dim Chymd As String
        Dim Teymd As String
        Dim bonPer As Double
        Dim birthDay As String
        Dim Bigup As Double
        Dim itJabo As String
        ''' <summary>
        ''' Symd and Eymd widen to the earliest ChYmd and the latest TeYmd seen by getGiKumak; empty
        ''' means no value yet.
        ''' </summary>
        Dim Symd As String
        Dim Eymd As String
    End Structure


    ''' <summary>
    ''' Returns False and leaves blR untouched when no row matches; otherwise it copies fields from
    ''' the first row.
    ''' </summary>
    Private Function simsaChasuSeek(ByRef blR As BohunListRecord, ByVal nSheet As Integer, Optional ByVal Ymd As String = "") As Boolean
        Dim chDt As DataTable
        Dim di() As DataRow
        Dim wSql As String = "", yhGubun As String = ""

        yhGubun = Trim(blR.Yuhyung)
        ' Only types 04 and 05 build a query here, and both alias their columns alike, so the
        ' reading code below serves either table.
        Select Case yhGubun
            Case "04"
                wSql = " SELECT f0202_schasu AS schasu, f0202_mcnum AS mcnumber, f0202_cnum AS chungguno "
                wSql += vbCrLf & " FROM f0202 "
                wSql += vbCrLf & " WHERE f0202_jupnum = '" & SqlLiteral(blR.acNumber) & "' "
                wSql += vbCrLf & " LIMIT 1 "
            Case "05"
                wSql = " SELECT f0602_schasu AS schasu, f0602_mcnum AS mcnumber, f0602_cnum AS chungguno "
                wSql += vbCrLf & " FROM f0602 "
                wSql += vbCrLf & " WHERE f0602_jupnum = '" & SqlLiteral(blR.acNumber) & "' "
                wSql += vbCrLf & " LIMIT 1 "
        End Select

        chDt = My_SELECT(myCon, wSql, "")
        If chDt.Rows.Count = 0 Then
            chDt = Nothing
            Return False
        End If
        di = chDt.Select
        ' Concatenating with "" turns a DBNull into an empty string before Trim. The mixed-case
        ' names still find the lower-case aliases because DataRow column lookup ignores case.
        blR.sChasu = Trim(di(0).Item("sChasu") & "")
        blR.mcNumber = Trim(di(0).Item("mcNumber") & "")
        blR.ChugguNO = Trim(di(0).Item("ChungguNO") & "")
        chDt = Nothing
        Return True

    End Function

    ''' <summary>
    ''' Escapes a value's string form so it can sit inside the single quotes of the queries built
    ''' here.
    ''' </summary>
    Private Shared Function SqlLiteral(ByVal value As Object) As String
        Return MySqlHelper.EscapeString(Convert.ToString(value))
    End Function
    Private Sub getAccumulateKumak(ByRef blR As BohunListRecord, Optional ByVal isNational As Boolean = False)
        Dim wSql As String = ""

        ' Same chart, admission date and type, and only periods with an end date. For the record's
        ' own saup, only periods starting before Chymd count; other saups may also start on Chymd.
        ' With Chymd 20240310, a same-saup period starting 20240301 is taken but one starting
        ' 20240310 is not.
        wSql = String.Format("
      SELECT * FROM ich 
      WHERE ch_chart = '{0}'
      AND ch_ibymd = '{1}'      
      AND ch_yuhyung = '{2}'     
      AND (( ch_saup = '{3}' AND ch_startymd < '{4}' )
      OR ( ch_saup <> '{5}' AND ch_startymd <= '{6}' )) 
      AND ch_endymd <> ''
      ORDER BY ch_startymd DESC ", SqlLiteral(blR.Chart), SqlLiteral(blR.Ibymd), SqlLiteral(blR.Yuhyung), SqlLiteral(blR.Saup), SqlLiteral(blR.Chymd), SqlLiteral(blR.Saup), SqlLiteral(blR.Chymd))

        Dim rsIch = DpQuery(Of Ich)(myCon, wSql, Nothing, "cs2002")

        ' With no rows, blR stays unchanged.
        If rsIch IsNot Nothing AndAlso rsIch.Count >= 1 Then
            For Each rItem In rsIch
                getChungKumak(blR, rItem, isNational)
            Next
        End If
    End Sub

    Private Sub getChungKumak(ByRef blR As BohunListRecord, ByVal ich As Ich, Optional ByVal isNational As Boolean = False)
        Dim wSql As String = ""
        Dim gKwangnum As String = ""

        ' kSetup11 of the period's saup picks the yh value, 1 or 0, that chasulist rows are
        ' filtered by.
        gKwangnum = If(WKSREC(ich.Saup).kSetup11 = "Y", "1", "0")

        ' The month is the first six characters of EndYmd, so 20240315 gives 202403.
        wSql = String.Format("
      SELECT * FROM chasulist 
      WHERE cl_yh = '{0}'
      AND cl_saup = '{1}'
      AND cl_ym = '{2}'
      AND cl_weibgu = '1'
      AND cl_gubun = '{3}' 
      AND cl_yuhyung = '{4}'
      ORDER BY cl_gubun, cl_chasu ", gKwangnum, SqlLiteral(ich.Saup), SqlLiteral(Strings.Left(ich.EndYmd, 6)), SqlLiteral(deR.dbGubun), SqlLiteral(ich.Yuhyung))

        Dim rsChasuList = DpQuery(Of ChasuList)(myCon, wSql, Nothing, "cs2002")

        If rsChasuList IsNot Nothing AndAlso rsChasuList.Count >= 1 Then
            ' Every matching round is searched, so one period can add amounts from several gi
            ' tables.
            For Each cRow In rsChasuList
                getGiKumak(blR, ich, cRow, isNational)
            Next
        End If

    End Sub

    Private Sub getGiKumak(ByRef blR As BohunListRecord, ByVal ich As Ich, ByVal cl As ChasuList, Optional ByVal isNational As Boolean = False)

        Dim wSql As String = ""
        ' Each round has its own table, named by joining gi with the round's Sde, Gubun, Chasu and
        ' Ym.
        Dim giTable As String = "gi" & cl.Sde & cl.Gubun & cl.Chasu & cl.Ym
        Dim giPath As String = ""

        ' Yh 1 takes the base from Setup39 and any other value takes it from DiskDir, with the
        ' saup appended.
        giPath = If(Trim(cl.Yh) = "1", WSREC.Setup39, WSREC.DiskDir) & ich.Saup

        wSql = String.Format("
      SELECT * FROM {0} 
      WHERE gi_saup = '{1}'
      AND gi_weibgu = '1'
      AND gi_chart = '{2}'
      AND gi_yuhyung = '{3}'
      AND gi_ibymd = '{4}'
      AND gi_chymd = '{5}'
      AND gi_teymd = '{6}'
      AND gi_etc1 = '{7}' ", giTable, SqlLiteral(ich.Saup), SqlLiteral(ich.Chart),
                SqlLiteral(ich.Yuhyung), SqlLiteral(ich.Ibymd), SqlLiteral(ich.StartYmd), SqlLiteral(ich.EndYmd), SqlLiteral(ich.Jabo))

        ' National records take rows with gongsangchk 4; others need etc6 of at least '1',
        ' compared as text.
        If isNational Then
            wSql += " 
        AND gi_gongsangchk = '4' "
        Else
            wSql += " 
        AND gi_etc6 >= '1' "
        End If
        wSql += " 
      LIMIT 1 "

        Dim Gi = DpQueryFirst(Of Gi)(myCon, wSql, Nothing, giPath)

        If Gi IsNot Nothing Then
            With blR
                ' Each total also takes its P-prefixed counterpart, and BohunKumak takes Bchung
                ' plus Pbchungkumak.
                .Chong += Gi.Chong + Gi.Pchongkumak
                .Chung += Gi.Chung + Gi.Pchungkumak
                .Bon += Gi.Bon + Gi.Pbonkumak
                .BohunKumak += Gi.Bchung + Gi.Pbchungkumak
            End With

            ' Text comparison keeps the earliest start for same-length digit dates: Symd 20240310
            ' against ChYmd 20240301 becomes 20240301.
            If Trim(blR.Symd) = "" OrElse Trim(blR.Symd) > Trim(Gi.ChYmd) Then
                blR.Symd = Gi.ChYmd
            End If
            If Trim(blR.Eymd) = "" OrElse Trim(blR.Eymd) < Trim(Gi.TeYmd) Then
                blR.Eymd = Gi.TeYmd
            End If
        End If
    End Sub

    Private Sub frmEDIBohun_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Marks the form as loaded once Load has run.
        Me.formLoaded = True
    End Sub
#End Region

End Class
