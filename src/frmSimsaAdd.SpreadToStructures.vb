' Copies the rows of three spreadsheet grids on the form into 1-based arrays of calculation
' records, and passes those arrays on to modSimsa's note-insert routines. Each per-row reader
' fills one record from the shared header values in scR.giR plus the named columns of its row, and
' reports whether the row carries a code. The collecting loops append accepted rows from index 1
' and stamp each one's position into Dup. The gn loop may split one row into two entries.
' gcGnDupCheck remaps note line numbers to entry positions through oDup, so it needs oDup to still
' hold the grid's Seq values, which gnChamgoInserts later overwrites with 1..n.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports cspModCommon

Partial Public Class frmSimsaAdd
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Walks sprCode from row 0 to the last row with data and appends each row that has a code,
    ''' leaving index 0 unused. Under the nested conditions below, one row becomes two entries: a
    ''' first entry capped at 14 total doses, and a second entry holding the excess. Returns True
    ''' when at least one entry was stored.
    ''' </summary>
    Private Function gnSpreadToStructures(ByRef gnsR() As cspCalculateStructure.clsCalculateStructure.gnRecord) As Boolean
        Dim gnR As New cspCalculateStructure.clsCalculateStructure.gnRecord
        Dim Seq As Integer = 0
        Dim Row As Integer
        With sprCode.ActiveSheet
            For Row = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                If gnSpreadToStructure(gnR, Row) = True Then
                    ''----총투처리 2021.03.04
                    gnR.overChongto = 0
                    ' The cap applies only when every test holds: deR.dbGubun is "L", the header
                    ' yulAek is "0", the row's sutakGu is "T", Symd is not before the cutoff
                    ' string, hCode is "03" or "04", Yakgu is above "2", Chongto exceeds 14, and
                    ' overNot is not "1".
                    If UCase(deR.dbGubun) = "L" Then
                        If Trim(scR.giR.yulAek) = "0" Then
                            If UCase(gnR.sutakGu) = "T" Then
                                If Trim(gnR.Symd) >= "20210201" And (Trim(gnR.hCode) = "03" Or Trim(gnR.hCode) = "04") Then
                                    ' This is a text comparison, so "3" passes but "10" does not,
                                    ' because "1" sorts before "2".
                                    If Trim(gnR.Yakgu) > "2" Then
                                        If gnR.Chongto > 14 Then
                                            If Trim(gnR.overNot) <> "1" Then
                                                ' Worked case: with Chongto 20, Ilto 1 and Danga
                                                ' 100, overChongto becomes 6, the first entry keeps
                                                ' 14 doses, and 1 × 14 × 100 = 1400 is passed to
                                                ' RoundD with 0 digits. The result goes to Kumak1
                                                ' when Gasangu is "1", and to Kumak2 otherwise.
                                                gnR.overChongto = gnR.Chongto - 14
                                                gnR.Chongto = 14
                                                Dim dDanga As Double = gnR.Ilto * gnR.Chongto * gnR.Danga
                                                gnR.Kumak = modCommon.RoundD(dDanga, 0, False, "")
                                                gnR.Kumak1 = 0.0#
                                                gnR.Kumak2 = 0.0#
                                                If Trim(gnR.Gasangu) = "1" Then
                                                    gnR.Kumak1 = gnR.Kumak
                                                Else
                                                    gnR.Kumak2 = gnR.Kumak
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    Seq = Seq + 1
                    ' ReDim Preserve grows the array by one slot per stored entry, so its upper
                    ' bound always equals the number of entries.
                    ReDim Preserve gnsR(Seq)
                    gnsR(Seq) = gnR
                    gnsR(Seq).Dup = Seq

                    ' The second entry reuses the row's values with only the excess count. In the
                    ' example above, 1 × 6 × 100 = 600. Its classification codes are chosen from
                    ' ohCode, the 약수가항코드 column, not from hCode. When ohCode is neither "03" nor
                    ' "04", the codes stay as they were read. Both entries keep the same oDup.
                    If gnR.overChongto > 0 Then
                        gnR.Chongto = gnR.overChongto
                        Dim dDanga As Double = gnR.Ilto * gnR.Chongto * gnR.Danga
                        gnR.Kumak = modCommon.RoundD(dDanga, 0, False, "")
                        gnR.Kumak1 = 0.0#
                        gnR.Kumak2 = 0.0#
                        If Trim(gnR.Gasangu) = "1" Then
                            gnR.Kumak1 = gnR.Kumak
                        Else
                            gnR.Kumak2 = gnR.Kumak
                        End If

                        Select Case gnR.ohCode
                            Case "03"
                                gnR.hCode = "14"
                                gnR.mCode = "08"
                                gnR.ehCode = "L"
                                gnR.emCode = "83"
                            Case "04"
                                gnR.hCode = "14"
                                gnR.mCode = "08"
                                gnR.ehCode = "L"
                                gnR.emCode = "84"
                        End Select
                        Seq = Seq + 1
                        ReDim Preserve gnsR(Seq)
                        gnsR(Seq) = gnR
                        gnsR(Seq).Dup = Seq
                    End If
                End If
            Next
        End With
        Return Seq >= 1
    End Function

    ''' <summary>
    ''' Resets the record, copies the header fields from scR.giR, then reads the named columns of
    ''' one sprCode row. Numeric columns fall back to defaults when the cell is not numeric: Danga,
    ''' Kumak, Kumak1, Kumak2, drugMargin and mDanga fall back to 0; Ilto, Haesu, Chongto and Toyak
    ''' fall back to 1; oDup falls back to 0. Returns True only when the trimmed code is non-blank,
    ''' which is how callers skip empty rows.
    ''' </summary>
    Private Function gnSpreadToStructure(ByRef ognR As cspCalculateStructure.clsCalculateStructure.gnRecord, ByVal Row As Integer) As Boolean
        ognR.Initialize()
        ognR.Week = scR.giR.Week
        ognR.Section = scR.giR.Section
        ognR.Saup = scR.giR.Saup
        ognR.Weibgu = scR.giR.Weibgu
        ognR.Chart = scR.giR.Chart
        ognR.Yuhyung = scR.giR.Yuhyung
        ognR.ackGubun = scR.giR.ackGubun
        ognR.Inymd = scR.giR.Inymd
        ognR.giDup = scR.giR.Dup
        ognR.Saupkiho = scR.giR.Saupkiho
        ognR.yulAek = scR.giR.yulAek
        ognR.Sutak = scR.giR.Sutak

        With sprCode.ActiveSheet
            ognR.ysCode = Trim(.Cells(Row, .Columns("코드").Index).Value)
            ognR.Myung = Trim(.Cells(Row, .Columns("명칭").Index).Value)
            ognR.Wecode = Trim(.Cells(Row, .Columns("예").Index).Value)
            ognR.Danga = 0.0#
            If IsNumeric(.Cells(Row, .Columns("단가").Index).Value) = True Then
                ognR.Danga = CDbl(.Cells(Row, .Columns("단가").Index).Value)
            End If
            ognR.Ilto = 1.0#
            If IsNumeric(.Cells(Row, .Columns("일투").Index).Value) = True Then
                ognR.Ilto = CDec(.Cells(Row, .Columns("일투").Index).Value)
            End If
            ognR.Haesu = 1
            If IsNumeric(.Cells(Row, .Columns("D").Index).Value) = True Then
                ognR.Haesu = CInt(.Cells(Row, .Columns("D").Index).Value)
            End If
            ognR.Chongto = 1
            If IsNumeric(.Cells(Row, .Columns("총투").Index).Value) = True Then
                ognR.Chongto = CInt(.Cells(Row, .Columns("총투").Index).Value)
            End If
            ognR.Toyak = 1.0#
            If IsNumeric(.Cells(Row, .Columns("일회투약").Index).Value) = True Then
                ognR.Toyak = CDbl(.Cells(Row, .Columns("일회투약").Index).Value)
            End If
            ognR.Kumak = 0.0#
            If IsNumeric(.Cells(Row, .Columns("금액").Index).Value) = True Then
                ognR.Kumak = CDbl(.Cells(Row, .Columns("금액").Index).Value)
            End If
            ognR.Etc4 = CStr(.Cells(Row, .Columns("면허종류").Index).Value)
            ' Several columns are written to two fields at once (Etc4/docKind, Etc5/docMeonheo,
            ' Etc6/Gu, Etc1/ohCode, Etc2/omCode), so later code can read either name.
            ognR.docKind = ognR.Etc4
            ognR.Etc5 = CStr(.Cells(Row, .Columns("면허번호").Index).Value)
            ognR.docMeonheo = ognR.Etc5
            ognR.Ymd = CStr(.Cells(Row, .Columns("변경일자").Index).Value)
            ' Dashes are removed from every date column here, so later comparisons such as the
            ' Symd cutoff work on plain digit strings.
            ognR.Ymd = Replace(ognR.Ymd, "-", "")
            ognR.yCode = CStr(.Cells(Row, .Columns("전산코드").Index).Value)
            ognR.Etc6 = CStr(.Cells(Row, .Columns("급여구분").Index).Value)
            ' Only the first character of the 급여구분 text is kept.
            ognR.Etc6 = Strings.Left(ognR.Etc6, 1)
            ognR.Gu = ognR.Etc6
            ognR.Yakgu = CStr(.Cells(Row, .Columns("코드구분").Index).Value)
            ognR.Gasangu = CStr(.Cells(Row, .Columns("가산구분").Index).Value)
            ognR.sutakGu = CStr(.Cells(Row, .Columns("위탁구분").Index).Value)
            ognR.Yoyangno = CStr(.Cells(Row, .Columns("위탁기관").Index).Value)
            ognR.Gumymd = CStr(.Cells(Row, .Columns("검사일자").Index).Value)
            ognR.Gumymd = Replace(ognR.Gumymd, "-", "")
            ognR.Jkymd = CStr(.Cells(Row, .Columns("적용일자").Index).Value)
            ognR.Jkymd = Replace(ognR.Jkymd, "-", "")
            ognR.hCode = CStr(.Cells(Row, .Columns("항코드").Index).Value)
            ognR.mCode = CStr(.Cells(Row, .Columns("목코드").Index).Value)
            ognR.Etc1 = CStr(.Cells(Row, .Columns("약수가항코드").Index).Value)
            ognR.ohCode = ognR.Etc1
            ognR.Etc2 = CStr(.Cells(Row, .Columns("약수가목코드").Index).Value)
            ognR.omCode = ognR.Etc2
            ognR.ehCode = CStr(.Cells(Row, .Columns("EDI항코드").Index).Value)
            ognR.emCode = CStr(.Cells(Row, .Columns("EDI목코드").Index).Value)
            ognR.shCode = CStr(.Cells(Row, .Columns("서면항코드").Index).Value)
            ognR.smCode = CStr(.Cells(Row, .Columns("서면목코드").Index).Value)
            ognR.Yewe = CStr(.Cells(Row, .Columns("예외").Index).Value)
            ognR.Kumak1 = 0.0#
            If IsNumeric(.Cells(Row, .Columns("금액1").Index).Value) = True Then
                ognR.Kumak1 = CDbl(.Cells(Row, .Columns("금액1").Index).Value)
            End If
            ognR.Kumak2 = 0.0#
            If IsNumeric(.Cells(Row, .Columns("금액2").Index).Value) = True Then
                ognR.Kumak2 = CDbl(.Cells(Row, .Columns("금액2").Index).Value)
            End If
            ognR.Junyong = CStr(.Cells(Row, .Columns("준용식").Index).Value)
            ognR.drugMargin = 0.0#
            If IsNumeric(.Cells(Row, .Columns("상한차액").Index).Value) = True Then
                ognR.drugMargin = CDbl(.Cells(Row, .Columns("상한차액").Index).Value)
            End If
            ognR.mDanga = 0.0#
            If IsNumeric(.Cells(Row, .Columns("상한가").Index).Value) = True Then
                ognR.mDanga = CDbl(.Cells(Row, .Columns("상한가").Index).Value)
            End If
            ognR.oDup = 0
            ' oDup keeps the grid's own Seq number. getGnDup later uses it to find where this row
            ' ended up after entries were added or split.
            If IsNumeric(.Cells(Row, .Columns("Seq").Index).Value) = True Then
                ognR.oDup = CInt(.Cells(Row, .Columns("Seq").Index).Value)
            End If
            ognR.Symd = CStr(.Cells(Row, .Columns("진료일자").Index).Value)
            ognR.Symd = Replace(ognR.Symd, "-", "")
            ' Each row covers a single day, so the end date equals the start date.
            ognR.Eymd = ognR.Symd
            If Trim(scR.giR.Yuhyung) = "08" Then
                ' For this header type, Ymd is rebuilt from characters five to eight of Symd,
                ' repeated twice (Symd and Eymd are equal). This replaces the 변경일자 value read
                ' above.
                ognR.Ymd = Mid(ognR.Symd, 5, 4) & Mid(ognR.Eymd, 5, 4)
            End If
            ognR.overNot = Trim(.Cells(Row, .Columns("overNot").Index).Value)
            ognR.Etc9 = "0"
            ognR.whakCode = Trim(CStr(.Cells(Row, .Columns("확인코드").Index).Value))
        End With
        Return Trim(ognR.ysCode) <> ""
    End Function

    ''' <summary>
    ''' Collects the sprGyobu rows that have a code into a 1-based array. In a second pass it gives
    ''' every entry the same Ilsu: the largest Chongto seen. For example, rows with 3, 7 and 5 total
    ''' doses all get Ilsu 7.
    ''' </summary>
    Private Function geSpreadToStructures(ByRef gesR() As cspCalculateStructure.clsCalculateStructure.geRecord) As Boolean
        Dim geR As New cspCalculateStructure.clsCalculateStructure.geRecord
        Dim Seq As Integer = 0
        Dim Row As Integer
        Dim Ilsu As Integer = 0
        With sprGyobu.ActiveSheet
            For Row = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                If geSpreadToStructure(geR, Row) = True Then
                    If Ilsu < geR.Chongto Then Ilsu = geR.Chongto

                    Seq = Seq + 1
                    ReDim Preserve gesR(Seq)
                    gesR(Seq) = geR
                    gesR(Seq).Dup = Seq
                End If
            Next

            ' This pass relies on the first loop having stored at least one entry, because it
            ' reads the array's upper bound.
            For Row = 1 To UBound(gesR)
                gesR(Row).Ilsu = Ilsu
            Next
        End With
        Return Seq >= 1
    End Function

    ''' <summary>
    ''' Fills one record from the header and one sprGyobu row. Unlike the sprCode reader, the stored
    ''' Ilto is the 일투 value divided by the D column. Returns True when the code cell is not empty,
    ''' with no trimming.
    ''' </summary>
    Private Function geSpreadToStructure(ByRef ogeR As cspCalculateStructure.clsCalculateStructure.geRecord, ByVal Row As Integer) As Boolean
        ogeR.Initialize()
        ogeR.Week = scR.giR.Week
        ogeR.Section = scR.giR.Section
        ogeR.Saup = scR.giR.Saup
        ogeR.Weibgu = scR.giR.Weibgu
        ogeR.Chart = scR.giR.Chart
        ogeR.Yuhyung = scR.giR.Yuhyung
        ogeR.ackGubun = scR.giR.ackGubun
        ogeR.Inymd = scR.giR.Inymd
        ogeR.giDup = scR.giR.Dup

        ogeR.yulAek = scR.giR.yulAek

        ogeR.Sutak = scR.giR.Sutak

        Dim dToyak As Double = 0.0#
        With sprGyobu.ActiveSheet
            ogeR.ysCode = .Cells(Row, .Columns("코드").Index).Value
            ogeR.ysMyung = .Cells(Row, .Columns("명칭").Index).Value
            dToyak = 1.0#
            If IsNumeric(.Cells(Row, .Columns("일투").Index).Value) = True Then
                dToyak = CDbl(.Cells(Row, .Columns("일투").Index).Value)
            End If
            ogeR.Haesu = 1
            If IsNumeric(.Cells(Row, .Columns("D").Index).Value) = True Then
                ogeR.Haesu = CInt(.Cells(Row, .Columns("D").Index).Value)
            End If
            ogeR.Chongto = 1
            If IsNumeric(.Cells(Row, .Columns("총투").Index).Value) = True Then
                ogeR.Chongto = CInt(.Cells(Row, .Columns("총투").Index).Value)
            End If
            ' For example, 일투 3 with D 3 gives Ilto 1. When D is zero or negative, the raw 일투
            ' value is kept, which avoids dividing by zero.
            If ogeR.Haesu > 0 Then
                ogeR.Ilto = dToyak / ogeR.Haesu
            Else
                ogeR.Ilto = dToyak
            End If
            ogeR.Gyobu = 0
            If IsNumeric(.Cells(Row, .Columns("교부번호").Index).Value) = True Then
                ogeR.Gyobu = CInt(.Cells(Row, .Columns("교부번호").Index).Value)
            End If
            ogeR.yCode = .Cells(Row, .Columns("전산코드").Index).Value
            ogeR.Gu = .Cells(Row, .Columns("급여구분").Index).Value
            ogeR.bonGubun = .Cells(Row, .Columns("본인부담률구분").Index).Value
            ogeR.Yakgu = .Cells(Row, .Columns("코드구분").Index).Value
            ogeR.Ymd = CStr(.Cells(Row, .Columns("교부일자").Index).Value)
            ogeR.Ymd = Replace(ogeR.Ymd, "-", "")
        End With
        Return ogeR.ysCode <> ""
    End Function

    ''' <summary>
    ''' Appends sprChamgo rows after any entries already in gcsR, so numbering continues from the
    ''' current upper bound and Dup is the position in the combined array. Rows whose 자동입력 cell is
    ''' "1" are left out. Because Seq starts at the existing count, the result is True whenever the
    ''' array already held entries, even if no rows were added.
    ''' </summary>
    Private Function gcSpreadToStructures(ByRef gcsR() As cspCalculateStructure.clsCalculateStructure.gcRecord) As Boolean
        Dim gcR As New cspCalculateStructure.clsCalculateStructure.gcRecord
        Dim Count As Integer = UBound(gcsR)
        Dim Seq As Integer = Count
        Dim Row As Integer
        With sprChamgo.ActiveSheet
            For Row = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                If Trim(.Cells(Row, .Columns("자동입력").Index).Value) <> "1" Then
                    If gcSpreadToStructure(gcR, Row) = True Then
                        Seq = Seq + 1
                        ReDim Preserve gcsR(Seq)
                        gcsR(Seq) = gcR
                        gcsR(Seq).Dup = Seq
                    End If
                End If
            Next
        End With
        Return Seq >= 1
    End Function

    ''' <summary>
    ''' Reads one sprChamgo row into a note record. gnDup falls back to 0 when 줄번호 is not numeric.
    ''' Returns True only when the trimmed 구분코드 is non-blank.
    ''' </summary>
    Private Function gcSpreadToStructure(ByRef ogcR As cspCalculateStructure.clsCalculateStructure.gcRecord, ByVal Row As Integer) As Boolean
        ogcR.Initialize()
        ogcR.Week = scR.giR.Week
        ogcR.Section = scR.giR.Section
        ogcR.Saup = scR.giR.Saup
        ogcR.Weibgu = scR.giR.Weibgu
        ogcR.Chart = scR.giR.Chart
        ogcR.Yuhyung = scR.giR.Yuhyung
        ogcR.ackGubun = scR.giR.ackGubun
        ogcR.Inymd = scR.giR.Inymd
        ogcR.giDup = scR.giR.Dup
        ogcR.yulAek = scR.giR.yulAek
        ogcR.Sutak = scR.giR.Sutak

        With sprChamgo.ActiveSheet
            ogcR.spCode = CStr(.Cells(Row, .Columns("구분코드").Index).Value)
            ogcR.gnDup = 0
            If IsNumeric(.Cells(Row, .Columns("줄번호").Index).Value) = True Then
                ogcR.gnDup = CInt(.Cells(Row, .Columns("줄번호").Index).Value)
            End If
            ogcR.Chamgo = CStr(.Cells(Row, .Columns("참고사항").Index).Value)
            ' Underscores in the note text are turned into spaces before it is stored.
            ogcR.Chamgo = Replace(ogcR.Chamgo, "_", " ")
            ogcR.spGubun = CStr(.Cells(Row, .Columns("구분").Index).Value)
            ogcR.Ymd = CStr(.Cells(Row, .Columns("일자").Index).Value)
            ogcR.Ymd = Replace(ogcR.Ymd, "-", "")
            ' Val reads the leading number of the cell and yields 0 when there is none.
            ogcR.Etc2 = Val(.Cells(Row, .Columns("순번").Index).Value)
        End With
        Return Trim(ogcR.spCode) <> ""
    End Function

    ''' <summary>
    ''' Hands each record from index 1 upward to modSimsa.gsChamgoInsert together with the shared
    ''' note array. Always returns True.
    ''' </summary>
    Private Function gsChamgoInserts(ByRef gcR() As cspCalculateStructure.clsCalculateStructure.gcRecord, gsR() As cspCalculateStructure.clsCalculateStructure.gsRecord, giR As cspCalculateStructure.clsCalculateStructure.giRecord, ByVal Ymd As String) As Boolean
        Dim Row As Integer
        With gsR
            For Row = 1 To UBound(gsR)
                modSimsa.gsChamgoInsert(gcR, gsR(Row), giR, Ymd)
            Next
        End With
        Return True
    End Function

    ''' <summary>
    ''' Before each insert, Dup and oDup are renumbered 1..n in array order. The array is passed
    ''' ByVal, but arrays are reference types, so the renumbering is visible to the caller. After
    ''' this runs, oDup no longer matches the grid's Seq values that getGnDup looks up. Always
    ''' returns True.
    ''' </summary>
    Private Function gnChamgoInserts(ByRef odeR As modChunggu.DBEntri, ByRef gcR() As cspCalculateStructure.clsCalculateStructure.gcRecord, ByVal gnR() As cspCalculateStructure.clsCalculateStructure.gnRecord, ByVal giR As cspCalculateStructure.clsCalculateStructure.giRecord, ByVal Ymd As String) As Boolean
        Dim Row As Integer
        Dim Seq As Integer = 0
        With gnR
            For Row = 1 To UBound(gnR)
                Seq = Seq + 1
                gnR(Row).Dup = Seq
                gnR(Row).oDup = Seq
                modSimsa.gnChamgoInsert(odeR, gcR, gnR(Row), giR, Ymd, True)
            Next
        End With
        Return True
    End Function

    ''' <summary>
    ''' Hands each record from index 1 upward to modSimsa.geChamgoInsert. Always returns True.
    ''' </summary>
    Private Function geChamgoInserts(ByRef gcR() As cspCalculateStructure.clsCalculateStructure.gcRecord, geR() As cspCalculateStructure.clsCalculateStructure.geRecord, giR As cspCalculateStructure.clsCalculateStructure.giRecord, ByVal Ymd As String) As Boolean
        Dim Row As Integer
        With geR
            For Row = 1 To UBound(geR)
                modSimsa.geChamgoInsert(gcR, geR(Row), giR, Ymd)
            Next
        End With
        Return True
    End Function

    ''' <summary>
    ''' Finds the array position whose oDup equals the given grid Seq number. The last match wins:
    ''' when a row was split into entries 3 and 4, looking up its Seq returns 4, the excess entry.
    ''' When nothing matches, the number passed in is returned unchanged.
    ''' </summary>
    Private Function getGnDup(gnR() As cspCalculateStructure.clsCalculateStructure.gnRecord, ByVal ognDup As Integer) As Integer
        Dim Row As Integer
        Dim gnDup As Integer = ognDup
        With gnR
            For Row = 1 To UBound(gnR)
                If gnR(Row).oDup = ognDup Then
                    gnDup = Row
                End If
            Next
        End With
        Return gnDup
    End Function
    ''' <summary>
    ''' Only notes whose spGubun is "2" have their gnDup translated from the grid's row number to
    ''' the entry position. All other notes keep the value read from 줄번호.
    ''' </summary>
    Private Sub gcGnDupCheck(ByRef gcR() As cspCalculateStructure.clsCalculateStructure.gcRecord, ByVal gnR() As cspCalculateStructure.clsCalculateStructure.gnRecord)
        Dim Row As Integer
        With gcR
            For Row = 1 To UBound(gcR)
                With gcR(Row)
                    If Trim(.spGubun) = "2" Then
                        .gnDup = getGnDup(gnR, .gnDup)
                    End If
                End With
            Next
        End With
    End Sub
End Class
