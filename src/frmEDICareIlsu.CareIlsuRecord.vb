' Declares a record of string fields with start and end dates and a composite key, plus a helper
' that turns a ratio code into its range label.
Partial Class frmEDICareIlsu
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Structure careIlsuRecord
        Dim Saup As String    '사업자번호
        Dim Key As String     '사업자번호 + 관리번호 + 상태차수 + 상태변경일자 + 순번
        Dim Symd As String    '시작일자
        Dim Eymd As String    '종료일자
        Dim Field1 As String
        Dim Field2 As String
        Dim Field3 As String
        Dim Field4 As String
        Dim Field5 As String
        Dim Field6 As String
        Dim Field7 As String
        Dim Field8 As String
        Dim Field9 As String
        Dim Field10 As String
    End Structure


#Region "사용자 함수 "

    ''' <summary>
    ''' Trims the code first, so " 3 " gives "1.5:1이상 2:1미만"; codes outside 1 to 4 match no case and
    ''' return an empty string.
    ''' </summary>
    Private Function percentNameSeek(ByVal carePercent As String) As String

        Dim rtnValue As String = ""

        Select Case Trim(carePercent)
            Case "1" : rtnValue = "1:1이하"
            Case "2" : rtnValue = "1:1초과 1.5:1미만"
            Case "3" : rtnValue = "1.5:1이상 2:1미만"
            Case "4" : rtnValue = "2:1이상"
        End Select

        Return rtnValue

    End Function

#End Region

End Class
