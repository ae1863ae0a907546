' Turns one claim's detail records into reference entries in a gcRecord array, and then writes the
' record arrays out through per-type insert routines. gsChamgoInsert and gnChamgoInsert each read
' one source record and call gcStructureAdd with a category code and a text value. They pick the
' code from the record's own fields, from string-compared date thresholds and from the odeR.dbYh
' and odeR.dbSde flags. gnChamgoInsert then moves earlier gc entries from the record's old Dup to
' its current Dup through gcRecordLinCheck. The StructuresToTable routines copy giR.Dup into each
' element and insert it, looping from index 1, so element 0 of every array is never written.
Option Strict Off
Option Explicit On
Imports cspCalculateStructure.clsCalculateStructure
Imports cspControls.clsDbStartup
Imports cspModCommon.modCommon
Imports UserResizeControl
Imports <xmlns:ns="http://xml.hira.or.kr/namespace/common/data/request/">

Partial Module modSimsa
    ''' <summary>
    ''' Adds at most three entries and returns True for any input. Only the MX999 entry is checked
    ''' for an existing identical text, so calling this twice for the same record repeats the MT
    ''' entries but not the MX999 one.
    ''' </summary>
    Public Function gsChamgoInsert(ByRef gcR() As gcRecord, gsR As gsRecord, giR As giRecord, Ymd As String) As Boolean
        Dim BuffChamgo As String = ""

        ' Trim makes a blank or all-space special code add nothing.
        If Trim(gsR.specialCode) <> "" Then
            gcStructureAdd(gcR, giR, Ymd, "MT002", gsR.specialCode)
        End If

        ' UCase lets lower-case letters match. "M" goes to its own code, and any letter not listed
        ' adds no entry.
        Select Case UCase(gsR.Sanghae)
            Case "V", "W", "X", "Y", "C", "G", "P", "J", "L", "D", "F", "I", "K", "S", "T", "E"
                gcStructureAdd(gcR, giR, Ymd, "MT001", gsR.Sanghae)
            Case "M"
                gcStructureAdd(gcR, giR, Ymd, "MT037", gsR.Sanghae)
        End Select

        Select Case UCase(gsR.Part)
            Case "L", "R", "B", "D"
                ' For example, skCode "A1" with Part "l" gives "A1=>" followed by whatever
                ' partNameSeek returns for "l".
                BuffChamgo = gsR.skCode & "=>" & partNameSeek(gsR.Part)
                ' An empty result from gcChamgoSeek is treated as meaning the text is not there
                ' yet.
                If gcChamgoSeek(gcR, "MX999", BuffChamgo) = "" Then
                    gcStructureAdd(gcR, giR, Ymd, "MX999", BuffChamgo)
                End If
        End Select

        Return True
    End Function

    ''' <summary>
    ''' Adds no entries and returns True for any input.
    ''' </summary>
    Public Function geChamgoInsert(ByRef gcR() As gcRecord, geR As geRecord, giR As giRecord, Ymd As String) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Returns False only in the consultation check code rule below. Any sutakGu entry has already
    ''' been added by then, so a caller that stops on False still finds that entry in gcR.
    ''' </summary>
    Public Function gnChamgoInsert(ByRef odeR As DBEntri, ByRef gcR() As gcRecord, gnR As gnRecord, giR As giRecord, Ymd As String, Optional onSimsaAutoAdd As Boolean = False) As Boolean

        Dim BuffChamgo As String = ""

        ' For type "08", Symd becomes the month-day of both dates. Symd "20140315" and Eymd
        ' "20140320" give "03150320", which the T, K and P texts below then use.
        If Trim(giR.Yuhyung) = "08" Then
            gnR.Symd = Mid(gnR.Symd, 5, 4) & Mid(gnR.Eymd, 5, 4)
        End If

        If Trim(gnR.sutakGu) <> "" Then
            ' "L" pairs Yoyangno with Gumymd, while "T", "K" and "P" pair it with Symd, as
            ' "Yoyangno/date". Other values add nothing.
            Select Case UCase(gnR.sutakGu)
                Case "L"
                    gcStructureAdd(gcR, giR, Ymd, "JS005", gnR.Yoyangno & "/" & gnR.Gumymd, gnR.Dup, , onSimsaAutoAdd)
                Case "T"
                    gcStructureAdd(gcR, giR, Ymd, "JS008", gnR.Yoyangno & "/" & gnR.Symd, gnR.Dup, , onSimsaAutoAdd)
                Case "K"
                    gcStructureAdd(gcR, giR, Ymd, "JS006", gnR.Yoyangno & "/" & gnR.Symd, gnR.Dup, , onSimsaAutoAdd)
                Case "P"
                    gcStructureAdd(gcR, giR, Ymd, "JS007", gnR.Yoyangno & "/" & gnR.Symd, gnR.Dup, , onSimsaAutoAdd)
            End Select
        End If

        ' These are string comparisons, so the date test orders correctly only when Ymd is an
        ' eight-digit yyyyMMdd value.
        If Trim(giR.Weibgu) = "1" And Trim(Ymd) >= "20140801" And Trim(gnR.hCode) = "01" And _
            Trim(gnR.omCode) = "60" Then
            ' Only the first five characters of yCode are compared, so codes with longer suffixes
            ' still match.
            Select Case UCase(Left(gnR.yCode, 5))
                Case "AH500", "AH501", "AH600", "AH700", "AH800", _
                    "AH900", "11500", "11501", "11600", "11700", _
                    "11800", "11900"
                    ' The message is shown here and False tells the caller to stop. No JT001 entry
                    ' is added.
                    If Trim(gnR.whakCode) = "" Then
                        Msg("협의진찰료입력시 확인코드를 입력하셔야 합니다.!!")
                        Return False
                    End If
            End Select
        End If

        ' When dbSde is "S" the text takes the long form "yCode Myung,label,value". Otherwise it
        ' is just the value. The same pattern repeats in every branch below.
        If Trim(gnR.whakCode) <> "" Then
            If UCase(odeR.dbSde) = "S" Then
                BuffChamgo = gnR.yCode & " " & Trim(gnR.Myung) & ",확인코드," & Trim(gnR.whakCode)
            Else
                BuffChamgo = Trim(gnR.whakCode)
            End If
            gcStructureAdd(gcR, giR, Ymd, "JT001", BuffChamgo, gnR.Dup, , onSimsaAutoAdd)
        End If

        ' The "H" path handles Junyong and the hyCode fields. Any other dbYh value only looks at
        ' Wecode.
        If UCase(odeR.dbYh) = "H" Then
            ' Yakgu "2" is left out here because the block after this If handles it, and that
            ' keeps one Junyong from being added twice.
            If Trim(gnR.Yakgu) <> "2" And Trim(gnR.Junyong) <> "" Then
                If Trim(giR.Yuhyung) = "07" And Trim(odeR.dbYm) >= "201405" Then
                    ' From 201405, ohCode and omCode are joined. For example, "03" and "40" give
                    ' "0340", which goes to JJ002. "0452" and "0612" also go to JJ002 but carry
                    ' different label text.
                    Select Case Trim(gnR.ohCode) + Trim(gnR.omCode)
                        Case "0340"
                            BuffChamgo = Trim(gnR.Junyong)
                            If UCase(odeR.dbSde) = "S" Then
                                BuffChamgo = gnR.yCode & " " & Trim(gnR.Myung) & ",첩약명," & Trim(gnR.Junyong)
                            End If
                            gcStructureAdd(gcR, giR, Ymd, "JJ002", BuffChamgo, gnR.Dup, , onSimsaAutoAdd)
                        Case "0341"
                            BuffChamgo = Trim(gnR.Junyong)
                            If UCase(odeR.dbSde) = "S" Then
                                BuffChamgo = gnR.yCode & " " & Trim(gnR.Myung) & ",생약제제," & Trim(gnR.Junyong)
                            End If
                            gcStructureAdd(gcR, giR, Ymd, "JJ003", BuffChamgo, gnR.Dup, , onSimsaAutoAdd)
                        Case "0452"
                            BuffChamgo = Trim(gnR.Junyong)
                            If UCase(odeR.dbSde) = "S" Then
                                BuffChamgo = gnR.yCode & " " & Trim(gnR.Myung) & ",약침술명," & Trim(gnR.Junyong)
                            End If
                            gcStructureAdd(gcR, giR, Ymd, "JJ002", BuffChamgo, gnR.Dup, , onSimsaAutoAdd)
                        Case "0612"
                            BuffChamgo = Trim(gnR.Junyong)
                            If UCase(odeR.dbSde) = "S" Then
                                BuffChamgo = gnR.yCode & " " & Trim(gnR.Myung) & ",한방물리치료," & Trim(gnR.Junyong)
                            End If
                            gcStructureAdd(gcR, giR, Ymd, "JJ002", BuffChamgo, gnR.Dup, , onSimsaAutoAdd)
                        Case Else
                            BuffChamgo = Trim(gnR.Junyong)
                            If UCase(odeR.dbSde) = "S" Then
                                BuffChamgo = gnR.yCode & " " & Trim(gnR.Myung) & ",준용명," & Trim(gnR.Junyong)
                            End If
                            gcStructureAdd(gcR, giR, Ymd, "JS009", BuffChamgo, gnR.Dup, , onSimsaAutoAdd)
                    End Select
                ElseIf Trim(giR.Yuhyung) = "07" And Trim(odeR.dbYm) >= "201307" And _
                    Trim(gnR.ohCode) = "03" And (Trim(gnR.omCode) = "40" Or Trim(gnR.omCode) = "41") Then
                    Select Case Trim(gnR.omCode)
                        Case "40"
                            BuffChamgo = Trim(gnR.Junyong)
                            If UCase(odeR.dbSde) = "S" Then
                                BuffChamgo = gnR.yCode & " " & Trim(gnR.Myung) & ",한방첩약명," & Trim(gnR.Junyong)
                            End If
                            gcStructureAdd(gcR, giR, Ymd, "JS009", BuffChamgo, gnR.Dup, , onSimsaAutoAdd)
                        Case "41"
                            BuffChamgo = Trim(gnR.Junyong)
                            If UCase(odeR.dbSde) = "S" Then
                                BuffChamgo = gnR.yCode & " " & Trim(gnR.Myung) & ",한방생약제제명," & Trim(gnR.Junyong)
                            End If
                            gcStructureAdd(gcR, giR, Ymd, "JX999", BuffChamgo, gnR.Dup, , onSimsaAutoAdd)
                        Case Else
                            BuffChamgo = Trim(gnR.Junyong)
                            If UCase(odeR.dbSde) = "S" Then
                                BuffChamgo = gnR.yCode & " " & Trim(gnR.Myung) & ",준용명," & Trim(gnR.Junyong)
                            End If
                            gcStructureAdd(gcR, giR, Ymd, "JS009", BuffChamgo, gnR.Dup, , onSimsaAutoAdd)
                    End Select
                Else
                    ' Every other case files Junyong under JS009.
                    BuffChamgo = Trim(gnR.Junyong)
                    If UCase(odeR.dbSde) = "S" Then
                        BuffChamgo = gnR.yCode & " " & Trim(gnR.Myung) & ",준용명," & Trim(gnR.Junyong)
                    End If
                    gcStructureAdd(gcR, giR, Ymd, "JS009", BuffChamgo, gnR.Dup, , onSimsaAutoAdd)
                End If
            End If

            ' Adds one JS011 entry for each non-blank hyCode, in the order 1, 2, 3.
            If Trim(gnR.hCode) = "04" And (Trim(gnR.hyCode1) <> "" Or Trim(gnR.hyCode2) <> "" Or Trim(gnR.hyCode3) <> "") Then
                If Trim(gnR.hyCode1) <> "" Then
                    If UCase(odeR.dbSde) = "S" Then
                        BuffChamgo = gnR.yCode & " " & Trim(gnR.Myung) & ",혈명코드," & Trim(gnR.hyCode1)
                    Else
                        BuffChamgo = Trim(gnR.hyCode1)
                    End If
                    gcStructureAdd(gcR, giR, Ymd, "JS011", BuffChamgo, gnR.Dup, , onSimsaAutoAdd)
                End If
                If Trim(gnR.hyCode2) <> "" Then
                    If UCase(odeR.dbSde) = "S" Then
                        BuffChamgo = gnR.yCode & " " & Trim(gnR.Myung) & ",혈명코드," & Trim(gnR.hyCode2)
                    Else
                        BuffChamgo = Trim(gnR.hyCode2)
                    End If
                    gcStructureAdd(gcR, giR, Ymd, "JS011", BuffChamgo, gnR.Dup, , onSimsaAutoAdd)
                End If
                If Trim(gnR.hyCode3) <> "" Then
                    If UCase(odeR.dbSde) = "S" Then
                        BuffChamgo = gnR.yCode & " " & Trim(gnR.Myung) & ",혈명코드," & Trim(gnR.hyCode3)
                    Else
                        BuffChamgo = Trim(gnR.hyCode3)
                    End If
                    gcStructureAdd(gcR, giR, Ymd, "JS011", BuffChamgo, gnR.Dup, , onSimsaAutoAdd)
                End If
            End If
        Else
            ' Wecode must be non-blank and pass IsNumeric before it is stored.
            If Trim(gnR.Wecode) <> "" And IsNumeric(gnR.Wecode) Then
                gcStructureAdd(gcR, giR, Ymd, "JS002", gnR.Wecode, gnR.Dup, , onSimsaAutoAdd)
            End If
        End If

        ' This runs whatever dbYh is, so a Yakgu "2" line is handled only here.
        If Trim(gnR.Yakgu) = "2" And Trim(gnR.Junyong) <> "" Then
            ' The match on yCode "SSSSSS" ignores case and applies from 201307 for type "07". It
            ' goes to JJ004 instead of JS009.
            If Trim(giR.Yuhyung) = "07" And Trim(odeR.dbYm) >= "201307" And UCase(gnR.yCode) = "SSSSSS" Then
                BuffChamgo = Trim(gnR.Junyong)
                If UCase(odeR.dbSde) = "S" Then
                    BuffChamgo = gnR.yCode & " " & Trim(gnR.Myung) & ",신의료기술등 급여결정신청건," & Trim(gnR.Junyong)
                End If
                gcStructureAdd(gcR, giR, Ymd, "JJ004", BuffChamgo, gnR.Dup, , onSimsaAutoAdd)
            Else
                BuffChamgo = Trim(gnR.Junyong)
                If UCase(odeR.dbSde) = "S" Then
                    BuffChamgo = gnR.yCode & " " & Trim(gnR.Myung) & ",준용명," & Trim(gnR.Junyong)
                End If
                gcStructureAdd(gcR, giR, Ymd, "JS009", BuffChamgo, gnR.Dup, , onSimsaAutoAdd)
            End If
        End If

        ' Moves spGubun "2" entries that still point at the line's old number oDup over to its
        ' current Dup.
        If Trim(gnR.Yakgu) <> "0" Then
            gcRecordLinCheck(gcR, "2", gnR.oDup, gnR.Dup) '한방치료차수변경
        End If

        Return True
    End Function


    ''' <summary>
    ''' Index 0 is skipped. Setting setEnd to "1" means each entry is moved at most once, so moves
    ''' don't chain. An entry at gnDup 3 that moves to 5 is skipped by a later call with oDup 5 and
    ''' Dup 7.
    ''' </summary>
    Private Sub gcRecordLinCheck(ByRef gcR() As gcRecord, spGubun As String, oDup As Integer, Dup As Integer)
        Dim i As Integer
        For i = 1 To UBound(gcR)
            With gcR(i)
                If Trim(.setEnd) <> "1" And Trim(.spGubun) = Trim(spGubun) And .gnDup = oDup Then
                    .gnDup = Dup
                    .setEnd = "1"
                End If
            End With
        Next
    End Sub

    ''' <summary>
    ''' An array with UBound 0 inserts nothing. The same holds for the three routines below.
    ''' </summary>
    Public Sub gsStructuresToTable(ByRef gsR() As gsRecord, giR As giRecord, gFile As String, gdbName As String)
        Dim i As Integer = 0
        For i = 1 To UBound(gsR)
            gsR(i).giDup = giR.Dup
            gsInsertTable(gsR(i), gFile, gdbName)
        Next
    End Sub

    Public Sub gnStructuresToTable(ByRef gnR() As gnRecord, giR As giRecord, gFile As String, gdbName As String)
        Dim i As Integer = 0
        For i = 1 To UBound(gnR)
            With gnR(i)
                .giDup = giR.Dup
                ' A line with no number takes its position, so the third element becomes Dup 3. A
                ' nonzero Dup is kept as it is.
                If .Dup = 0 Then
                    .Dup = i
                End If
                gnInsertTable(gnR(i), gFile, gdbName)
            End With
        Next
    End Sub

    Public Sub gcStructuresToTable(ByRef gcR() As gcRecord, giR As giRecord, gFile As String, gdbName As String)
        Dim i As Integer = 0
        For i = 1 To UBound(gcR)
            ' Every element gets the same giR.Dup before gcInsertTable writes it.
            gcR(i).giDup = giR.Dup
            gcInsertTable(gcR(i), gFile, gdbName)
        Next
    End Sub

    Public Sub geStructuresToTable(ByRef geR() As geRecord, giR As giRecord, gFile As String, gdbName As String)
        Dim i As Integer = 0
        For i = 1 To UBound(geR)
            ' Each element is stamped with giR.Dup and then inserted in index order.
            geR(i).giDup = giR.Dup
            geInsertTable(geR(i), gFile, gdbName)
        Next
    End Sub

End Module
