' Stand-in for Comwel's (근로복지공단) claims API server (not reachable here): a small local HTTP server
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

        ''' <summary>사전점검 한 건 (전송번호 하나).</summary>
        Public Class Submission
            Public JeonsongNo, YoyangNo, MinwonFg, Ymd, StateFgNm, Bulneung, JeopsuNo As String
            Public NormalCnt, CheongguCnt As Integer
        End Class

        Public ReadOnly Store As New List(Of Submission)
        Private ReadOnly listener As New HttpListener
        Private seq As Integer

        ''' <summary>url: 설정의 주소 (예 [Comwel] ApiUrl) 에서 받는다.</summary>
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

        ''' <summary>경로별 응답. 모르는 경로는 Nothing (404).</summary>
        Private Function Answer(ByVal path As String, ByVal hd As Specialized.NameValueCollection, ByVal req As JObject) As JObject
            If Trim(hd("authKey") & "") = "" OrElse Trim(hd("pinCode") & "") = "" Then Return Reply("901", "인증키 또는 핀코드가 없습니다.")
            Dim yoyangNo = Trim(hd("yoyangNo") & "")
            Select Case path
                Case "/yoyang/check/jinryobi"
                    ' 받은 파일마다 내용이 있어야 정상: 양방이면 M0102·M0205 도 받는다.
                    Dim names As New List(Of String) From {"m0101", "m0201", "m0202", "m0203", "m0204"}
                    If req.Value(Of String)("yanghanFg") <> "2" Then names.AddRange({"m0102", "m0205"})
                    Dim missing = names.Where(Function(n) Convert.FromBase64String(If(req.Value(Of String)(n & "File"), "")).Length = 0).ToList()
                    seq += 1
                    Dim s As New Submission With {
                        .JeonsongNo = Now.ToString("yyMMdd") & seq.ToString("00000"), .YoyangNo = yoyangNo, .MinwonFg = "1",
                        .Ymd = Now.ToString("yyyyMMdd"), .CheongguCnt = 1, .NormalCnt = If(missing.Count = 0, 1, 0),
                        .StateFgNm = If(missing.Count = 0, "정상", "비정상"),
                        .Bulneung = String.Join(",", missing.Select(Function(n) UCase(n) & " 파일 없음"))}
                    Store.Add(s)
                    Dim r = Reply("000", "성공")
                    r("jeonsongNo") = s.JeonsongNo
                    Return r

                Case "/yoyang/check/result"
                    Dim fr = req.Value(Of String)("cheongguDtStr"), [to] = req.Value(Of String)("cheongguDtEnd"), no = req.Value(Of String)("jeonsongNo")
                    Dim list As New JArray
                    For Each s In Store.Where(Function(x) x.YoyangNo = yoyangNo AndAlso x.Ymd >= fr AndAlso x.Ymd <= [to] AndAlso (no Is Nothing OrElse x.JeonsongNo = no))
                        list.Add(New JObject From {{"jeonsongNo", s.JeonsongNo}, {"stateFgNm", s.StateFgNm}, {"normalCnt", s.NormalCnt.ToString()},
                                 {"cheongguCnt", s.CheongguCnt.ToString()}, {"minwonFg", s.MinwonFg}, {"bulneungMss", s.Bulneung}})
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
