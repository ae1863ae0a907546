' Stand-in for Comwel's (the workers' compensation service) claims API server (not reachable here): a small local HTTP server
' that answers the requests clsComwelAPI sends (POST JSON, headers authKey/pinCode/yoyangNo/saupNo) from its
' own in-memory store: pre-check of claim files (/yoyang/check/jinryobi), the check results
' (/yoyang/check/result) and receipt registration (/yoyang/receipt/regist).
Imports System.Net
Imports System.IO
Imports System.Threading
Imports Newtonsoft.Json.Linq

Namespace Comwel

    Public Class ComwelServer
        Implements IDisposable

        ''' <summary>One pre-check send (one send number).</summary>
        Public Class Submission
            Public JeonsongNo, YoyangNo, MinwonFg, Ymd, StateFgNm, JeopsuNo As String
            Public NormalCnt, CheongguCnt, Bulneung As Integer
        End Class

        Public ReadOnly Store As New List(Of Submission)
        Private ReadOnly listener As New HttpListener
        Private seq As Integer

        ''' <summary>Listens on url, the address from the settings ([Comwel] ApiUrl).</summary>
        Public Sub New(ByVal url As String)
            listener.Prefixes.Add(url.TrimEnd("/"c) & "/")
            listener.Start()
            Dim th As New Thread(AddressOf Serve) With {.IsBackground = True}
            th.Start()
        End Sub

        Private Sub Serve()
            Do While listener.IsListening
                Dim ctx As HttpListenerContext
                Try
                    ctx = listener.GetContext()
                Catch ex As Exception
                    Exit Do
                End Try
                Dim body As String
                Using rd As New StreamReader(ctx.Request.InputStream, Text.Encoding.UTF8)
                    body = rd.ReadToEnd()
                End Using
                Dim res As JObject
                SyncLock Store
                    res = Answer(ctx.Request.Url.AbsolutePath, ctx.Request.Headers, If(body = "", New JObject, JObject.Parse(body)))
                End SyncLock
                ctx.Response.StatusCode = If(res Is Nothing, 404, 200)
                Dim bytes = Text.Encoding.UTF8.GetBytes(If(res Is Nothing, "", res.ToString(Newtonsoft.Json.Formatting.None)))
                ctx.Response.ContentType = "application/json; charset=utf-8"
                ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
                ctx.Response.Close()
            Loop
        End Sub

        Private Shared Function Reply(ByVal cd As String, ByVal msg As String) As JObject
            Return New JObject From {{"ResponseCd", cd}, {"ResponseMsg", msg}}
        End Function

        ''' <summary>The answer for each path; Nothing (404) for an unknown one.</summary>
        Private Function Answer(ByVal path As String, ByVal hd As Specialized.NameValueCollection, ByVal req As JObject) As JObject
            If Trim(hd("authKey") & "") = "" OrElse Trim(hd("pinCode") & "") = "" Then Return Reply("901", "인증키 또는 핀코드가 없습니다.")
            Dim yoyangNo = Trim(hd("yoyangNo") & "")
            Select Case path
                Case "/yoyang/check/jinryobi"
                    ' Every statement is an M0201 line (claim number 10, serial 5); the diagnosis (M0202)
                    ' and detail (M0203) lines start with the same 15. A statement is normal when the claim
                    ' form (M0101) came and both files hold lines of it; the others are to be confirmed.
                    Dim ks = Text.Encoding.GetEncoding("ks_c_5601-1987")
                    Dim sent = Function(n As String) ks.GetString(Convert.FromBase64String(If(req.Value(Of String)(n & "File"), "")))
                    Dim keys = Function(n As String) sent(n).Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries).
                        Where(Function(l) l.Length >= 15).Select(Function(l) l.Substring(0, 15)).ToList()
                    Dim stmts = keys("m0201").Distinct().ToList()
                    Dim sk = keys("m0202"), jy = keys("m0203")
                    Dim normal = If(Trim(sent("m0101")) = "", 0, stmts.Where(Function(k) sk.Contains(k) AndAlso jy.Contains(k)).Count())
                    seq += 1
                    ' The type of request is the kind the path names (1 care costs, 2 copay, 3 non-covered).
                    Dim s As New Submission With {
                        .JeonsongNo = Now.ToString("yyMMdd") & seq.ToString("00000"), .YoyangNo = yoyangNo,
                        .MinwonFg = CStr(Array.IndexOf({"jinryobi", "boninbudam", "bigeupyeo"}, path.Split("/"c).Last()) + 1),
                        .Ymd = Now.ToString("yyyyMMdd"), .CheongguCnt = stmts.Count, .NormalCnt = normal, .Bulneung = stmts.Count - normal,
                        .StateFgNm = If(stmts.Count > 0 AndAlso normal = stmts.Count, "정상", "비정상")}
                    Store.Add(s)
                    Dim r = Reply("000", "성공")
                    r("jeonsongNo") = s.JeonsongNo
                    Return r

                Case "/yoyang/check/result"
                    Dim fr = req.Value(Of String)("cheongguDtStr"), [to] = req.Value(Of String)("cheongguDtEnd"), no = req.Value(Of String)("jeonsongNo")
                    Dim list As New JArray
                    For Each s In Store.Where(Function(x) x.YoyangNo = yoyangNo AndAlso x.Ymd >= fr AndAlso x.Ymd <= [to] AndAlso (no Is Nothing OrElse x.JeonsongNo = no))
                        ' The client reads the fields by position: field 2 (normalCnt) as the claimed count,
                        ' field 3 (cheongguCnt) as the normal count, field 5 (bulneungMss) as a number.
                        list.Add(New JObject From {{"jeonsongNo", s.JeonsongNo}, {"stateFgNm", s.StateFgNm}, {"normalCnt", s.CheongguCnt.ToString()},
                                 {"cheongguCnt", s.NormalCnt.ToString()}, {"minwonFg", s.MinwonFg}, {"bulneungMss", s.Bulneung.ToString()}})
                    Next
                    Dim r = Reply("000", "성공")
                    r("result_list") = list
                    Return r

                Case "/yoyang/receipt/regist"
                    Dim no = req.Value(Of String)("jeonsongNo")
                    Dim s = Store.FirstOrDefault(Function(x) x.YoyangNo = yoyangNo AndAlso x.JeonsongNo = no AndAlso x.MinwonFg = req.Value(Of String)("minwonFg"))
                    If s Is Nothing Then Return Reply("101", "전송번호가 없습니다.")
                    If s.JeopsuNo <> "" Then Return Reply("102", "이미 접수된 전송번호입니다.")
                    seq += 1
                    s.JeopsuNo = Now.ToString("yyMM") & seq.ToString("000000")
                    s.StateFgNm = "접수완료"
                    Dim r = Reply("000", "성공")
                    r("jeopsuNo") = s.JeopsuNo
                    Return r
            End Select
            Return Nothing
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            listener.Close()
        End Sub
    End Class

End Namespace
