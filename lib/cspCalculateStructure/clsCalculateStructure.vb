' Calculation structures (claim and treatment records). Fields and Initialize() are in
' clsCalculateStructure.Records.vb; this file holds the hand-written parts such as row reads.
Namespace cspCalculateStructure
    Public Class clsCalculateStructure
        ''' <summary>One SAM file sent to the Comwel API (name and content)</summary>
        Public Class samFileRecord
            Public Name As String = ""
            Public Content As String = ""
        End Class

        ''' <summary>The row's column value trimmed, or "" when the column is missing or NULL</summary>
        Friend Shared Function colText(dR As DataRow, col As String) As String
            If Not dR.Table.Columns.Contains(col) OrElse IsDBNull(dR(col)) Then Return ""
            Return Trim(dR(col).ToString())
        End Function

        Partial Public Structure chasuRecord
            ''' <summary>Reads a chasu row.</summary>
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

            ''' <summary>Fills samR(0..7) with empty files (1..7 used by position).</summary>
            Private Sub samRSetting()
                samR = New List(Of samFileRecord)
                For i As Integer = 0 To 7
                    samR.Add(New samFileRecord)
                Next
            End Sub
        End Structure

        Partial Public Structure sjReqListRecord
            ''' <summary>Reads a sjreqlist row (Comwel care benefit requests).</summary>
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
            ''' <summary>Sets Naewonil(1..31) to "0" (no visit) and 0 to blank (joined, one character per day).</summary>
            Private Sub naewonilSetting()
                ReDim Naewonil(31)
                Naewonil(0) = ""
                For i As Integer = 1 To 31
                    Naewonil(i) = "0"
                Next
            End Sub
        End Structure

        Partial Public Structure calculateDataSetRecord
            ''' <summary>Makes the empty DataSet for treatment data (without a table the callers read the database).</summary>
            Public Sub DSCreate()
                jinryoDS = New DataSet("jinryo")
            End Sub
        End Structure

        ''' <summary>Herbal prescription: type, drug type, packs, total days and the herbs</summary>
        Public Class HerbsRxModel
            Public Property Gubun As String
            Public Property Gu As String
            Public Property Num As Double
            Public Property Chongto As Double
            Public Property Rxls As New List(Of HerbsRxlModel)
        End Class

        ''' <summary>One herb of a herbal prescription: code, dose, price, amount, adjustment mark</summary>
        Public Class HerbsRxlModel
            Public Property Code As String
            Public Property Amount As Double
            Public Property Danga As Double
            Public Property Kumak As Double
            Public Property Gagam As String
        End Class

        ''' <summary>Herb reference data: ingredient code, name, herb name, start date</summary>
        Public Class HerbsMedBasisModel
            Public Property Sungbun As String
            Public Property Name As String
            Public Property Medname As String
            Public Property Symd As String
        End Class
    End Class
End Namespace
