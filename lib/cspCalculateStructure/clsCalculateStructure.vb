' 계산 구조체 모음 (청구/진료 레코드). 필드와 Initialize()는 clsCalculateStructure.Records.vb에 있고,
' 여기에는 행 읽기 등 손으로 쓴 부분만 둔다.
Namespace cspCalculateStructure
    Public Class clsCalculateStructure
        ''' <summary>산재 API로 보내는 SAM 파일 하나 (이름과 내용)</summary>
        Public Class samFileRecord
            Public Name As String = ""
            Public Content As String = ""
        End Class

        ''' <summary>행에 열이 있으면 그 값을 앞뒤 공백 없이, 없거나 NULL이면 ""</summary>
        Friend Shared Function colText(dR As DataRow, col As String) As String
            If Not dR.Table.Columns.Contains(col) OrElse IsDBNull(dR(col)) Then Return ""
            Return Trim(dR(col).ToString())
        End Function

        Partial Public Structure chasuRecord
            ''' <summary>chasu 테이블 한 행을 읽는다.</summary>
            Public Sub dataReadFromDr(dR As DataRow)
                Initialize()
                Ym = colText(dR, "chasu_ym")
                Sde = colText(dR, "chasu_sde")
                Gubun = colText(dR, "chasu_gubun")
                Chasu = colText(dR, "chasu_chasu")
                chungNo = CInt(Val(colText(dR, "chasu_chungno")))
                Chamgo = colText(dR, "chasu_chamgo")
                Week = colText(dR, "chasu_week")
                Saup = colText(dR, "chasu_saup")
                Weibgu = colText(dR, "chasu_weibgu")
                Han = colText(dR, "chasu_han")
                Chunggu = colText(dR, "chasu_chunggu")
                oldChasu = colText(dR, "chasu_oldchasu")
                Ymd = colText(dR, "chasu_ymd")
                Etc1 = colText(dR, "chasu_etc1")
                Etc2 = colText(dR, "chasu_etc2")
                Etc3 = colText(dR, "chasu_etc3")
                inUser = colText(dR, "chasu_inuser")
                sndNumber = colText(dR, "chasu_sndnumber")
                sndUser = colText(dR, "chasu_snduser")
                sndDate = colText(dR, "chasu_snddate")
            End Sub

            ''' <summary>samR(0..7)을 빈 파일로 채운다 (1..7번을 위치로 사용).</summary>
            Private Sub samRSetting()
                samR = New List(Of samFileRecord)
                For i As Integer = 0 To 7
                    samR.Add(New samFileRecord)
                Next
            End Sub
        End Structure

        Partial Public Structure sjReqListRecord
            ''' <summary>sjreqlist(산재 요양급여 요청 목록) 한 행을 읽는다.</summary>
            Public Sub dataReadFromDr(dR As DataRow)
                Initialize()
                Saup = colText(dR, "srl_saup")
                Weibgu = colText(dR, "srl_weibgu")
                Number = colText(dR, "srl_number")
                Chart = colText(dR, "srl_chart")
                Yuhyung = colText(dR, "srl_yuhyung")
                Suname = colText(dR, "srl_suname")
                Sex = colText(dR, "srl_sex")
                birthDay = colText(dR, "srl_birthday")
                Jongbl = colText(dR, "srl_jongbl")
                Symd = colText(dR, "srl_symd")
                Eymd = colText(dR, "srl_eymd")
                sndUser = colText(dR, "srl_snduser")
                sndDate = colText(dR, "srl_snddate")
            End Sub
        End Structure

        Partial Public Structure ayRecord
            ''' <summary>Naewonil(1..31)을 "0"(내원 없음)으로, 0번은 빈 값으로 둔다 (Join 하면 날짜 자리마다 한 글자).</summary>
            Private Sub naewonilSetting()
                ReDim Naewonil(31)
                Naewonil(0) = ""
                For i As Integer = 1 To 31
                    Naewonil(i) = "0"
                Next
            End Sub
        End Structure

        Partial Public Structure calculateDataSetRecord
            ''' <summary>진료 자료를 담을 빈 DataSet을 만든다 (표가 없으면 호출부는 DB에서 읽는다).</summary>
            Public Sub DSCreate()
                jinryoDS = New DataSet("jinryo")
            End Sub
        End Structure

        ''' <summary>한약 처방 (첩약): 구분, 약 구분, 첩수, 총투와 처방 약재 목록</summary>
        Public Class HerbsRxModel
            Public Property Gubun As String
            Public Property Gu As String
            Public Property Num As Double
            Public Property Chongto As Double
            Public Property Rxls As New List(Of HerbsRxlModel)
        End Class

        ''' <summary>한약 처방의 약재 한 줄: 코드, 용량, 단가, 금액, 가감 표시</summary>
        Public Class HerbsRxlModel
            Public Property Code As String
            Public Property Amount As Double
            Public Property Danga As Double
            Public Property Kumak As Double
            Public Property Gagam As String
        End Class

        ''' <summary>한약재 기준 정보: 성분코드, 이름, 약재명, 적용 시작일</summary>
        Public Class HerbsMedBasisModel
            Public Property Sungbun As String
            Public Property Name As String
            Public Property Medname As String
            Public Property Symd As String
        End Class
    End Class
End Namespace
