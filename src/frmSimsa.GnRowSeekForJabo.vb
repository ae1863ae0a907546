' Two private lookups turn a pair of classification codes into an integer row position, or -1 when
' no pair matches. Each checks the extended pair (ehCode, emCode) first and uses the basic pair
' (hCode, mCode) only when ehCode is blank after trimming. gnRowSeekForJabo_Yang compares the
' second code as trimmed text, while gnRowSeekForJabo_Han compares its numeric value through Val.
' Both are pure lookups except for one branch of the Yang variant, which also calls Boibsik on the
' third sheet of frmDetail_Y.sprDetail.
Option Strict Off
Option Explicit On

Imports braneTec
Imports ComPlusDll.ComPlusLib
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports System.Drawing.Printing

Imports cspSolriZo.modVariable_MASTER
Imports cspSolriZo.modParameter_MASTER

Imports System.Windows.Forms
Imports DevExpress.Utils.CommonDialogs.Internal
Imports System.Security.Cryptography

Partial Public Class frmSimsa
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Returns a row between 0 and 43, or -1. When ehCode is given, hCode and mCode are ignored
    ''' entirely, even if they would have matched.
    ''' </summary>
    Private Function gnRowSeekForJabo_Yang(ByVal hCode As String, ByVal mCode As String, Optional ByVal ehCode As String = "", Optional ByVal emCode As String = "") As Integer


        Dim nRow As Integer
        ' -1 is the result for every unmatched pair, so callers must test for it before using the
        ' value as a position.
        nRow = -1


        ' Trim turns Nothing into an empty string, so an omitted or Nothing ehCode falls through
        ' to the hCode/mCode chain.
        If Trim(ehCode) <> "" Then
            Select Case Trim(ehCode)
            Case "01"
                Select Case Trim(emCode)
                    Case "01"
                        nRow = 0
                    Case "02"
                        nRow = 1
                    Case Else
                        nRow = 2
                End Select
            Case "02"
                Select Case Trim(emCode)
                    Case "01"
                        nRow = 8
                    Case "02"
                        nRow = 9
                    Case "03"
                        nRow = 10
                    Case "04"
                        nRow = 11
                    ' Items 10 and 11 give rows 14 and 15. The fallback chain never produces row
                    ' 15.
                    Case "10"
                        nRow = 14
                    Case "11"
                        nRow = 15
                    Case "14"
                        nRow = 16
                    Case Else
                        ' Unlisted items in group 02 default to row 8, the same row as item 01.
                        nRow = 8
                End Select
            Case "03"
                Select Case Trim(emCode)
                    Case "01"
                        nRow = 17
                    Case "02"
                        nRow = 18
                    Case Else
                        nRow = 19
                End Select
            Case "04"
                nRow = 23
            Case "05"
                nRow = 26
            Case "06"
                nRow = 28
            Case "07"
                nRow = 29
            Case "08"
                Select Case Trim(emCode)
                    Case "01", "02"
                        nRow = 30
                    Case "03"
                        nRow = 31
                    Case Else
                        nRow = 33
                End Select
            Case "09"
                Select Case Trim(emCode)
                    Case "01"
                        nRow = 34
                    Case "02"
                        nRow = 36
                    Case Else
                        nRow = 34
                End Select
            Case "10"
                Select Case Trim(emCode)
                    Case "01"
                        nRow = 37
                    Case "02"
                        nRow = 38
                    Case Else
                        nRow = 39
                End Select
            ' Group 11 goes straight to row 40. The fallback chain maps its items to 41 through
            ' 43, and row 40 is reachable only here.
            Case "11"
                nRow = 40
            ' Both listed items share row 8. Any other item under "L" has no Case Else and leaves
            ' -1.
            Case "L"
                Select Case Trim(emCode)
                    Case "01"
                        nRow = 8
                    Case "02"
                        nRow = 8
                End Select
            ' These are the same rows 41 to 43 that hCode "11" yields below. Other items return
            ' -1.
            Case "S"
                Select Case Trim(emCode)
                    Case "01"
                        nRow = 41
                    Case "02"
                        nRow = 42
                    Case "03"
                        nRow = 43
                End Select
        End Select
    ElseIf Trim(hCode) = "01" And Trim(mCode) = "01" Then
        ' The fallback compares trimmed text, so an mCode of "1" does not match "01" and returns
        ' -1, unlike the Val-based Han variant.
        nRow = 0
    ElseIf Trim(hCode) = "01" And Trim(mCode) = "02" Then
        nRow = 1
    ElseIf Trim(hCode) = "01" And Trim(mCode) = "03" Then
        nRow = 2
    ElseIf Trim(hCode) = "01" And Trim(mCode) = "04" Then
        nRow = 3
    ElseIf Trim(hCode) = "01" And Trim(mCode) = "05" Then
        nRow = 4
    ElseIf Trim(hCode) = "01" And Trim(mCode) = "06" Then
        nRow = 5
    ElseIf Trim(hCode) = "01" And Trim(mCode) = "07" Then
        nRow = 6
    ElseIf Trim(hCode) = "01" And Trim(mCode) = "08" Then
        nRow = 7
    ElseIf Trim(hCode) = "02" And Trim(mCode) = "01" Then
        nRow = 8
    ElseIf Trim(hCode) = "02" And Trim(mCode) = "02" Then
        nRow = 9
    ElseIf Trim(hCode) = "02" And Trim(mCode) = "03" Then
        nRow = 10
    ElseIf Trim(hCode) = "02" And Trim(mCode) = "04" Then
        nRow = 11
    ElseIf Trim(hCode) = "02" And Trim(mCode) = "05" Then
        nRow = 12
    ElseIf Trim(hCode) = "02" And Trim(mCode) = "06" Then
        nRow = 13
    ElseIf Trim(hCode) = "02" And (Trim(mCode) = "07" Or Trim(mCode) = "08") Then
        ' Items 07 and 08 both land on row 14. Item 09 then jumps to row 16, so row 15 is skipped.
        nRow = 14
        ' This is the only statement in either function with an effect beyond setting nRow, and it
        ' runs on every lookup of these two items. It targets sheet index 2 and passes 14, the
        ' same row just chosen.
        Boibsik(frmDetail_Y.sprDetail.Sheets(2), 14)
    ElseIf Trim(hCode) = "02" And Trim(mCode) = "09" Then
        nRow = 16
    ElseIf Trim(hCode) = "03" And Trim(mCode) = "01" Then
        nRow = 17
    ElseIf Trim(hCode) = "03" And Trim(mCode) = "02" Then
        nRow = 18
    ElseIf Trim(hCode) = "03" And Trim(mCode) = "03" Then
        nRow = 19
    ElseIf Trim(hCode) = "04" And Trim(mCode) = "01" Then
        nRow = 20
    ElseIf Trim(hCode) = "04" And Trim(mCode) = "02" Then
        nRow = 21
    ElseIf Trim(hCode) = "04" And Trim(mCode) = "03" Then
        nRow = 22
    ElseIf Trim(hCode) = "04" And Trim(mCode) = "04" Then
        nRow = 23
    ElseIf Trim(hCode) = "04" And Trim(mCode) = "05" Then
        nRow = 24
    ElseIf Trim(hCode) = "04" And Trim(mCode) = "06" Then
        nRow = 25
    ElseIf Trim(hCode) = "05" And Trim(mCode) = "01" Then
        nRow = 26
    ElseIf Trim(hCode) = "05" And Trim(mCode) = "02" Then
        nRow = 27
    ElseIf Trim(hCode) = "06" And Trim(mCode) = "01" Then
        nRow = 28
    ElseIf Trim(hCode) = "07" And Trim(mCode) = "01" Then
        nRow = 29
    ElseIf Trim(hCode) = "08" And Trim(mCode) = "01" Then
        nRow = 30
    ElseIf Trim(hCode) = "08" And Trim(mCode) = "02" Then
        nRow = 31
    ElseIf Trim(hCode) = "08" And Trim(mCode) = "03" Then
        nRow = 32
    ElseIf Trim(hCode) = "08" And Trim(mCode) = "04" Then
        nRow = 33
    ElseIf Trim(hCode) = "09" And Trim(mCode) = "01" Then
        nRow = 34
    ElseIf Trim(hCode) = "09" And Trim(mCode) = "02" Then
        nRow = 35
    ElseIf Trim(hCode) = "09" And Trim(mCode) = "03" Then
        nRow = 36
    ElseIf Trim(hCode) = "10" And Trim(mCode) = "01" Then
        nRow = 37
    ElseIf Trim(hCode) = "10" And Trim(mCode) = "02" Then
        nRow = 38
    ElseIf Trim(hCode) = "10" And Trim(mCode) = "03" Then
        nRow = 39
    ElseIf Trim(hCode) = "11" And Trim(mCode) = "01" Then
        ' Group 11 starts at 41 because row 40 is taken by the ehCode path.
        nRow = 41
    ElseIf Trim(hCode) = "11" And Trim(mCode) = "02" Then
        nRow = 42
    ElseIf Trim(hCode) = "11" And Trim(mCode) = "03" Then
        nRow = 43
    End If

        ' The function's return value is assigned through its name, so nRow's final value is
        ' returned as is.
        gnRowSeekForJabo_Yang = nRow
    End Function

    ''' <summary>
    ''' Same priority as the Yang variant, but the rows run from 0 to 22. In the fallback, mCode
    ''' goes through Val, so "1", "01" and " 1" all select item 1.
    ''' </summary>
    Private Function gnRowSeekForJabo_Han(ByVal hCode As String, ByVal mCode As String, Optional ByVal ehCode As String = "", Optional ByVal emCode As String = "") As Integer

        Dim nRow As Integer
        nRow = -1


        ' A non-blank ehCode outside 01 to 05 and 11 matches no Case and returns -1.
        If Trim(ehCode) <> "" Then
            Select Case Trim(ehCode)
            Case "01"
                Select Case Trim(emCode)
                    Case "01"
                        nRow = 0
                    Case "02"
                        nRow = 1
                    Case Else
                        nRow = 2
                End Select
            Case "02"
                Select Case Trim(emCode)
                    Case "01"
                        nRow = 5
                    Case "02"
                        nRow = 6
                    Case "03"
                        nRow = 7
                    Case "04"
                        nRow = 8
                    ' Item 10 has no entry here and falls to Case Else, row 5. Items 11 and 14
                    ' give rows 9 and 10.
                    Case "11"
                        nRow = 9
                    Case "14"
                        nRow = 10
                    Case Else
                        nRow = 5
                End Select
            ' Any item other than 01 or 02 leaves the result at -1.
            Case "03"
                Select Case Trim(emCode)
                    Case "01"
                        nRow = 11
                    Case "02"
                        nRow = 12
                End Select
            Case "04"
                Select Case Trim(emCode)
                    Case "01"
                        nRow = 13
                    Case "02"
                        nRow = 14
                    Case "03"
                        nRow = 15
                    Case "04"
                        nRow = 16
                    Case Else
                        nRow = 17
                End Select
            Case "05"
                ' Group 05 ignores emCode and always gives 21. The fallback gives 18 to 20 for
                ' items 1 to 3.
                nRow = 21
            Case "11"
                nRow = 22
        End Select
        ElseIf Trim(hCode) = "01" Then
            ' A blank or non-numeric mCode gives Val 0, which lands in Case Else (row 2), as does
            ' item 3. For example, mCode "03" gives Val 3, so nRow is 2.
            Select Case Val(mCode)
                Case 1
                    nRow = 0
                Case 2
                    nRow = 1
                Case 4
                    nRow = 3
                Case 5
                    nRow = 4
                Case Else
                    nRow = 2
            End Select
        ElseIf Trim(hCode) = "02" Then
            ' This case has no Case Else, so items 4, 5 and any unlisted item return -1.
            Select Case Val(mCode)
                Case 1
                    nRow = 5
                Case 2
                    nRow = 6
                Case 3
                    nRow = 7
                Case 6
                    nRow = 10
            End Select
        ElseIf Trim(hCode) = "03" Then
            ' Items other than 1 and 2 leave -1.
            Select Case Val(mCode)
                Case 1
                    nRow = 11
                Case 2
                    nRow = 12
            End Select
        ElseIf Trim(hCode) = "04" Then
            ' Item 0, from a blank mCode, and items above 4 all map to row 17.
            Select Case Val(mCode)
                Case 1
                    nRow = 13
                Case 2
                    nRow = 14
                Case 3
                    nRow = 15
                Case 4
                    nRow = 16
                Case Else
                    nRow = 17
            End Select
        ElseIf Trim(hCode) = "05" Then
            ' Group 05's Case Else gives row 21, the row ehCode "05" always yields.
            Select Case Val(mCode)
                Case 1
                    nRow = 18
                Case 2
                    nRow = 19
                Case 3
                    nRow = 20
                Case Else
                    nRow = 21
            End Select
        ElseIf Trim(hCode) = "16" Then
            ' Group 16 reuses rows 8 and 9, which group 02 never reaches in this chain because it
            ' has no case for items 4 and 5. Other items return -1.
            Select Case Val(mCode)
                Case 1
                    nRow = 8
                Case 2
                    nRow = 9
            End Select
        End If

        ' Nothing here checks the row against any sheet's row count. The value is only a position
        ' from these tables.
        gnRowSeekForJabo_Han = nRow
    End Function

End Class
