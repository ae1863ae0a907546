' Helpers in the modCheck module for building disease records and classifying codes.
' dsSettingFromJs copies a jsRecord into a new diseaseRecord, and diseaseRecordAdd appends such a
' record to an array unless one with the same codes is already there. The other functions map
' codes to True/False or letter results using fixed lists, and bonGubunSeek also reads the shared
' WSREC.EdiDir value. keySetting writes its result back through its ByRef argument.
Imports System.Windows.Forms
Imports cspCalculate.clsCalculate
Imports cspModels
Imports cspVarSetup
Imports cspModCommon
Imports FarPoint.Win.Spread
Imports cspModComRecord
Imports cspModComSpread
Imports cspCalculateStructure
Imports cspCalculateStructure.clsCalculateStructure
Imports FarPoint.CalcEng
Imports GrapeCity.Win.Editors

Partial Module modCheck


    ''' <summary>
    ''' The code is upper-cased first, so "v194" matches like "V194"; any code outside the list,
    ''' including empty, gives False.
    ''' </summary>
    Private Function 본인부담차등특정기호여부(ByVal specialCode As String) As Boolean
        Select Case (UCase(specialCode))
            Case "V194", "V231", "V274", "V293", "V801", "V811", "F029", "V103", "V251", "V301", "V302", "V303", "V304", "V008", "V192"
                Return True
            Case Else
                Return False
        End Select



    End Function
    ''' <summary>
    ''' Checks a three-character prefix first, then a four-character one, ignoring case; for example
    ''' "i693" gives True through "I69". An empty or too-short code matches neither and gives False.
    ''' </summary>
    Private Function herbsCodeSeek(ByVal skCode As String) As Boolean
        Select Case Microsoft.VisualBasic.Left(UCase(skCode), 3)
            Case "I69"
                herbsCodeSeek = True
            Case Else
                Select Case Microsoft.VisualBasic.Left(UCase(skCode), 4)
                    Case "G510", "U234", "N944", "N955", "N956"
                        herbsCodeSeek = True
                    Case Else
                        herbsCodeSeek = False
                End Select
        End Select
    End Function
    ''' <summary>
    ''' Index 0 is skipped, so entries live from 1 up. A record counts as a duplicate when skCode
    ''' and specialCode both match, ignoring case. Otherwise the array grows by one: with upper
    ''' bound 2, the new record lands at index 3. The result is True either way.
    ''' </summary>
    Private Function diseaseRecordAdd(ByRef dsR() As clsCalculateStructure.diseaseRecord, tdsR As clsCalculateStructure.diseaseRecord) As Boolean
        Dim uB As Integer
        Dim isDouble As Boolean

        isDouble = False
        uB = UBound(dsR)
        For ix As Integer = 1 To uB
            With dsR(ix)
                If UCase(.skCode) = UCase(tdsR.skCode) And UCase(.specialCode) = UCase(tdsR.specialCode) Then
                    isDouble = True
                    Exit For
                End If
            End With
        Next
        If isDouble = False Then
            uB = uB + 1
            ReDim Preserve dsR(uB)
            dsR(uB) = tdsR
        End If

        Return True
    End Function
    ''' <summary>
    ''' Susul comes from the caller, defaulting to "0", and not from jsR.
    ''' </summary>
    Private Function dsSettingFromJs(ByVal jsR As jsRecord, Optional ByVal Susul As String = "0") As diseaseRecord
        Dim dsR As New diseaseRecord
        With dsR
            .Initialize()
            .skGubun = jsR.skGubun
            .skCode = jsR.skCode
            .skMyung = jsR.skMyung
            .Symd = jsR.Symd
            .Part = jsR.Part
            .Kwamok = jsR.Kwamok
            .Sanghae = jsR.Sanghae
            .Result = jsR.Result
            .specialCode = jsR.SpecialCode
            .skLDRG = jsR.skDRG
            .drgGubun = jsR.drgGubun
            .docKind = jsR.docKind
            .docMeonheo = jsR.docMeonheo
            .Susul = Susul
            .Jinchal = jsR.Jinchal
            .Chakgyungro = jsR.Chakgyungro
            .Ibgyungro = jsR.Ibgyungro
            .Jungji = jsR.Jungji
            .Part = jsR.Part
        End With
        Return dsR
    End Function

    ''' <summary>
    ''' Fields are joined with no separator.
    ''' </summary>
    Public Sub keySetting(ByRef jyR As jyRecord)
        jyR.Key = jyR.hCode & jyR.mCode & jyR.Wecode & jyR.ysCode & jyR.yCode & jyR.Gu & jyR.TewonYak
    End Sub
    Public Function bonGubunSeek(ByVal Gu As String, ByVal Gongsang As String, ByVal Jy27 As String) As String
        Select Case UCase(Gu)
            Case "2"
                bonGubunSeek = "W"
            Case "3"
                ' And binds tighter than Or, so an EdiDir string below "082" alone gives "V".
                If UCase(WSREC.EdiDir) < "082" Or (Trim(Gongsang) = "4" Or Trim(Gongsang) = "7") And Trim(Jy27) <> "1" Then
                    bonGubunSeek = "V"
                Else
                    bonGubunSeek = "U"
                End If
            Case "A", "B", "D", "E"
                bonGubunSeek = Gu
            Case Else
                bonGubunSeek = ""
        End Select
    End Function


End Module
