' Holds helper routines for the check module that test code prefixes and merge entries into
' growable arrays. The arrays are read from index 1 upward and grown by one slot with ReDim
' Preserve, so slot 0 is never examined and the arrays must already be dimensioned before these
' routines are called. Text is matched without regard to case.
Option Strict Off
Option Explicit On


Partial Module modCheck

    ''' <summary>
    ''' Returns True only when yCode's leading letters fit the list tied to the trimmed hCode. Any
    ''' other hCode gives False. yCode is not trimmed, so a leading space makes it fail to match.
    ''' </summary>
    Private Function drgCategoryCheck(ByVal hCode As String, ByVal yCode As String) As Boolean
        Dim rtn As Boolean = False
        Select Case Trim(hCode)
            Case "04"
                If UCase(Left(yCode, 2)) = "KK" Or UCase(Left(yCode, 1)) = "X" Then
                    rtn = True
                End If

            Case "05"
                Select Case UCase(Left(yCode, 2))
                    Case "LA", "LB", "LY"
                        rtn = True
                End Select

            Case "06"
                Select Case UCase(Left(yCode, 2))
                    Case "MM"
                        rtn = True
                End Select

            ' For "08", a digit in the second position means only the first letter is tested. For
            ' example, "N1" passes on "N", while "NA" is looked up in the two-letter list.
            Case "08"
                If IsNumeric(Mid(yCode, 2, 1)) = True Then
                    Select Case UCase(Left(yCode, 1))
                        Case "M", "N", "O", "P", "Q", "R", "S"
                            rtn = True
                    End Select
                Else
                    Select Case UCase(Left(yCode, 2))
                        Case "MY", "NA", "NC", "NX", "NY", "OA", "OB", "QA", "QX", "RA", "RB", "SA", "SB", "SC", "SY"
                            rtn = True
                    End Select
                End If

            Case "09"
                Select Case UCase(Left(yCode, 1))
                    Case "C", "E", "F"
                        rtn = True
                End Select

            Case "10", "11"
                Select Case UCase(Left(yCode, 2))
                    Case "HA", "HD", "HE", "HF", "HX", "HZ"
                        rtn = True
                End Select

        End Select

        Return rtn
    End Function

  
    ''' <summary>
    ''' Keeps one entry per pair of bedReason (case-insensitive) and trimmed bedYmd, widening that
    ''' entry's Symd to Eymd span to include Ymd, or appending a new entry when no pair matches.
    ''' </summary>
    Private Sub jj006ChamgoAdd(ByRef otrR As cspCalculateStructure.clsCalculateStructure.treatmentRecord,
                          ByVal Ymd As String, ByVal bedReason As String, ByVal bedReasonText As String, ByVal bedYmd As String)

        Dim tCnt As Integer
        Dim i As Integer

        Dim fg As Boolean = False

        tCnt = UBound(otrR.jj006R)
        For i = 1 To tCnt
            If UCase(otrR.jj006R(i).bedReason) = UCase(bedReason) And _
                Trim(otrR.jj006R(i).bedYmd) = Trim(bedYmd) Then
                ' Dates are compared as strings, so the span is right only when all of them share
                ' one fixed-width year-month-day layout.
                If Trim(otrR.jj006R(i).Symd) > Trim(Ymd) Then
                    otrR.jj006R(i).Symd = Ymd
                End If
                If Trim(otrR.jj006R(i).Eymd) < Trim(Ymd) Then
                    otrR.jj006R(i).Eymd = Ymd
                End If
                fg = True
                Exit For
            End If
        Next

        If fg = False Then
            tCnt = tCnt + 1
            ReDim Preserve otrR.jj006R(tCnt)

            ' The reason is stored upper-cased, while bedYmd is stored exactly as given.
            otrR.jj006R(tCnt).bedReason = UCase(bedReason)
            otrR.jj006R(tCnt).Symd = Ymd
            otrR.jj006R(tCnt).Eymd = Ymd
            otrR.jj006R(tCnt).bedReasonText = bedReasonText
            otrR.jj006R(tCnt).bedYmd = bedYmd
        End If


    End Sub
   
    ''' <summary>
    ''' Appends hyCode only when no case-insensitive match exists, keeping the casing it was given.
    ''' </summary>
    Private Sub hyAdd(ByRef hyCodes() As String, ByVal hyCode As String)

        Dim tCnt As Long
        Dim i As Integer

        Dim fg As Boolean = False

        tCnt = UBound(hyCodes)
        For i = 1 To tCnt
            If UCase(hyCodes(i)) = UCase(hyCode) Then
                fg = True
                Exit For
            End If
        Next

        If fg = False Then
            tCnt = tCnt + 1
            ReDim Preserve hyCodes(tCnt)

            hyCodes(tCnt) = hyCode

        End If


    End Sub

    Private Sub hyAdds(ByRef ohyCodes() As String, ByVal hyCodes() As String)
        Dim tCnt As Integer
        Dim tnt As Integer
        Dim i As Integer
        Dim fg As Boolean
        Dim hyCode As String

        tCnt = UBound(hyCodes)
        For i = 1 To tCnt
            hyCode = hyCodes(i)
            fg = False
            ' The bound is read again on each pass, so a code repeated within hyCodes is appended
            ' only once.
            tnt = UBound(ohyCodes)
            For j As Integer = 1 To tnt
                If UCase(hyCode) = UCase(ohyCodes(j)) Then
                    fg = True
                    Exit For
                End If
            Next
            If fg = False Then
                tnt = tnt + 1
                ReDim Preserve ohyCodes(tnt)
                ohyCodes(tnt) = hyCode
            End If

        Next

    End Sub
   
End Module
