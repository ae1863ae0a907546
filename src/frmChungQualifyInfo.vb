Option Strict Off
Option Explicit On

''' <summary>
''' Roster (inpatient) details: shows the registration text (comma-separated) of the medical-aid
''' eligibility checked on the claim start and end dates.
''' </summary>
Public Class frmChungQualifyInfo

    ''' <summary>
    ''' Returns False when both eligibility strings are blank, before any label or list is filled;
    ''' otherwise it fills every control and returns True.
    ''' </summary>
    Public Function firstSetting(ByVal Chart As String, ByVal Suname As String, ByVal Ibymd As String, ByVal Startymd As String,
                                 ByVal Endymd As String, ByVal qualifyInfo1 As String, ByVal qualifyInfo2 As String) As Boolean
        If Trim(qualifyInfo1) = "" AndAlso Trim(qualifyInfo2) = "" Then Return False
        ' Turns an eight-digit date text into dashed form, e.g. 12345678 becomes 1234-56-78; blank
        ' input stays blank.
        Dim d = Function(ymd As String) If(Trim(ymd) = "", "", Format(Val(ymd), "0000-00-00"))

        lblPatient.Text = Trim(Chart) & "  " & Trim(Suname) & "   입원일자 " & d(Ibymd)
        lblStart.Text = "청구시작일 " & d(Startymd) & " 자격 등록정보"
        lblEnd.Text = "청구종료일 " & d(Endymd) & " 자격 등록정보"
        lstStart.Items.AddRange(qualifyLines(qualifyInfo1))
        lstEnd.Items.AddRange(qualifyLines(qualifyInfo2))
        Return True
    End Function

    Private Function qualifyLines(ByVal qualifyInfo As String) As String()
        ' Appending "" turns Nothing into an empty string; pieces are trimmed and empty ones
        ' dropped, so "A, ,B," gives A and B.
        Return Split(qualifyInfo & "", ",").Select(Function(s) Trim(s)).Where(Function(s) s <> "").ToArray()
    End Function

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Close()
    End Sub

End Class
