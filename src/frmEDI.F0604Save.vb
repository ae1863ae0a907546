' Turns one fixed-width result record line into a row of the MySQL table f0604. F0604Save reads
' the two head fields that sit at the same place in every layout, asks F060VersionCheck for the
' record's version code, and stops if it gets a blank one. The version code then selects one of
' seven position tables, and the line is sliced with HMid and Trim; any field a layout does not
' carry keeps its preset "0". Every numeric field that fails IsNumeric is set to 0, and all 56
' values are joined into one REPLACE INTO statement run by My_EXECUTE on myCon. Option Strict Off
' is what lets the code assign the integer 0 to these String variables.
Option Strict Off
Option Explicit On

Imports cspModCommon.modCommon
Imports cspControls.Controls
Imports cspModels.Models
Imports cspModels.Interface
Imports cspVarSetup.VarSetup
Imports cspModComRecord.ComRecord
Imports cspCalculate
Imports cspModComSpread.ComSpread
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports MySql.Data.MySqlClient

Partial Public Class frmEDI
    Inherits Form

#Region "심사결과갱신 하기"
    ''' <summary>
    ''' LineRec is one whole record line, and nothing is returned. The only effect is the statement
    ''' executed at the end. The method exits early with no write when the version lookup yields a
    ''' blank code. Field positions below are 1-based starts with a length, as the back-to-back head
    ''' fields show.
    ''' </summary>
    Private Sub F0604Save(LineRec As String)
        Dim sChasu As String
        Dim JupsuNO As String
        Dim RecCode As String

        ' sChasu is the first 8 characters and JupsuNO the 7 starting at 9. Every layout below
        ' places them there, which is why they can be read before the layout is known. Each branch
        ' reads JupsuNO again from the same spot, so its value does not change.
        sChasu = Trim(HLeft(LineRec, 8, False))
        JupsuNO = Trim(HMid(LineRec, 9, 7, False))

        Dim sVersion As String

        ' The version code comes from F060VersionCheck using only these two head values, not from
        ' the rest of the line. A blank or all-space result ends the method here, so no row is
        ' written and none of the fields below are parsed.
        sVersion = F060VersionCheck(sChasu, JupsuNO)
        If Trim(sVersion) = "" Then
            Exit Sub
        End If

        Dim jupnum As String, jupseq As String, ChungguNO As String
        Dim MCNum As String
        Dim SBTYP As String '    -- 심사구분

        Dim f0604_cgunsusogae As String, f0604_cchongsogae As String, f0604_cbonsogae As String
        Dim f0604_csangkumak As String, f0604_cbohosogae As String, f0604_sgunsusogae As String, f0604_schongsogae As String
        Dim f0604_sbonsogae As String, f0604_ssangkumak As String, f0604_sdaebulkumak As String, f0604_sjangkumak As String, f0604_sbohosogae As String, f0604_sjahwakgunsu As String, f0604_sbonhwankumak As String
        Dim f0604_sbonaddkumak As String, f0604_ssutakkumak As String, f0604_ssimsakumak As String, f0604_jgunsu As String, f0604_jchongsogae As String
        Dim f0604_ggunsu As String, f0604_gjosogae As String, f0604_cchong As String, f0604_cbchung As String
        Dim f0604_ccbchung As String, f0604_schong As String, f0604_sbchung As String, f0604_ssbchung As String
        Dim f0604_cdrugmargin As String, f0604_cschong As String, f0604_sdrugmargin As String, f0604_sschong As String, f0604_jdrugmargin As String
        Dim f0604_cjangkumak As String, f0604_cachongkumak As String, f0604_sachongkumak As String
        Dim f0604_sbhbonminus As String, f0604_sbhbonadd As String, f0604_cbhbonkumak As String, f0604_sbhbonkumak As String, f0604_pbonminus As String, f0604_pbonadd As String
        Dim f0604_cpchongkumak As String, f0604_cpbonkumak As String, f0604_cpchungkumak As String, f0604_cpbchungkumak As String, f0604_spchongkumak As String, f0604_spbonkumak As String, f0604_spchungkumak As String, f0604_spbchungkumak As String
        Dim f0604_sbonminus As String, f0604_sbonadd As String
        Dim SQLCmd As String

        ' Fields that some layouts never read start as "0", so every column in the statement at
        ' the end still gets a number. For example, the Else layout reads neither csangkumak nor
        ' ssangkumak, so both are written as 0 for such records.
        f0604_csangkumak = "0"
        f0604_ssangkumak = "0"

        f0604_cchong = "0"
        f0604_cbchung = "0"
        f0604_ccbchung = "0"

        f0604_schong = "0"
        f0604_sbchung = "0"
        f0604_ssbchung = "0"

        f0604_cdrugmargin = "0"
        f0604_cschong = "0"
        f0604_sdrugmargin = "0"
        f0604_sschong = "0"
        f0604_jdrugmargin = "0"
        f0604_sjangkumak = "0"

        ' These also start at "0". Only the "083", "085" and ">= 089" branches read cachongkumak
        ' and sachongkumak, and only "085" and ">= 089" read cbhbonkumak and sbhbonkumak, so
        ' records of other versions store 0 in them.
        f0604_cjangkumak = "0" '-- 2000.12.06 추가 이후삭제하고수가대장(장기요양)에서 재계산
        f0604_cachongkumak = "0" '-- 2000.12.06 추가 이후삭제하고수가대장(장기요양)에서 재계산
        f0604_sachongkumak = "0" '-- 2000.12.06 추가 이후삭제하고수가대장(장기요양)에서 재계산

        ' sbhbonminus and sbhbonadd are read only by the "085" and ">= 089" branches, and
        ' pbonminus and pbonadd only by ">= 089"; every other version leaves them at 0.
        f0604_sbhbonminus = "0" '-- 2000.12.06 추가 이후삭제하고수가대장(장기요양)에서 재계산
        f0604_sbhbonadd = "0" '-- 2000.12.06 추가 이후삭제하고수가대장(장기요양)에서 재계산
        f0604_cbhbonkumak = "0" '-- 2000.12.06 추가 이후삭제하고수가대장(장기요양)에서 재계산
        f0604_sbhbonkumak = "0" '-- 2000.12.06 추가 이후삭제하고수가대장(장기요양)에서 재계산
        f0604_pbonminus = "0" '-- 2000.12.06 추가 이후삭제하고수가대장(장기요양)에서 재계산
        f0604_pbonadd = "0" '-- 2000.12.06 추가 이후삭제하고수가대장(장기요양)에서 재계산

        ' The cp and sp amount fields are read only in the ">= 089" layout; every other version
        ' writes these eight columns as 0.
        f0604_cpchongkumak = "0" '-- 2000.12.06 추가 이후삭제하고수가대장(장기요양)에서 재계산
        f0604_cpbonkumak = "0" '-- 2000.12.06 추가 이후삭제하고수가대장(장기요양)에서 재계산
        f0604_cpchungkumak = "0" '-- 2000.12.06 추가 이후삭제하고수가대장(장기요양)에서 재계산
        f0604_cpbchungkumak = "0" '-- 2000.12.06 추가 이후삭제하고수가대장(장기요양)에서 재계산
        f0604_spchongkumak = "0" '-- 2000.12.06 추가 이후삭제하고수가대장(장기요양)에서 재계산
        f0604_spbonkumak = "0" '-- 2000.12.06 추가 이후삭제하고수가대장(장기요양)에서 재계산
        f0604_spchungkumak = "0" '-- 2000.12.06 추가 이후삭제하고수가대장(장기요양)에서 재계산
        f0604_spbchungkumak = "0" '-- 2000.12.06 추가 이후삭제하고수가대장(장기요양)에서 재계산
        ' sbonminus and sbonadd are likewise read only in the ">= 089" layout.
        f0604_sbonminus = "0"
        f0604_sbonadd = "0"

        ' RecCode is the trimmed version string, and every branch test below compares it as text.
        RecCode = Trim(sVersion)

        ' This is a string comparison, not a numeric one. Characters are compared left to right,
        ' so "090" and "100" both land here. "088" fails at the third character ('8' < '9') and,
        ' matching none of the exact codes below, falls through to the Else layout. The ordering
        ' follows numeric order only when both sides have three digits; a two-character "85" would
        ' also pass here because '8' > '0'.
        If RecCode >= "089" Then
            ' The head fields sit back to back: JupsuNO 9..15, jupnum 16..20 (9+7=16), jupseq
            ' 21..23 (16+5=21), ChungguNO 24..33 (21+3=24) and MCNum at 34 (24+10=34). Every
            ' branch but Else repeats this same head.
            JupsuNO = Trim(HMid(LineRec, 9, 7, False))
            jupnum = Trim(HMid(LineRec, 16, 5, False))
            jupseq = Trim(HMid(LineRec, 21, 3, False))
            ChungguNO = Trim(HMid(LineRec, 24, 10, False))
            MCNum = Trim(HMid(LineRec, 34, 1, False))
            f0604_cgunsusogae = Trim(HMid(LineRec, 35, 6, False))
            f0604_cchongsogae = Trim(HMid(LineRec, 41, 12, False))
            f0604_cbonsogae = Trim(HMid(LineRec, 53, 12, False))
            f0604_csangkumak = Trim(HMid(LineRec, 65, 12, False))
            ' Characters 77 to 88, right after csangkumak (65..76), are skipped in this and every
            ' other layout that starts csangkumak at 65.
            f0604_cjangkumak = Trim(HMid(LineRec, 89, 12, False))
            f0604_cbohosogae = Trim(HMid(LineRec, 101, 12, False))
            ' From cchong onward the positions differ per version: cchong starts at 239 here, at
            ' 191 in "085", and at 167 in "083", "080"-"082" and "062"-"069".
            f0604_cchong = Trim(HMid(LineRec, 239, 12, False))
            f0604_cbchung = Trim(HMid(LineRec, 251, 12, False))
            f0604_ccbchung = Trim(HMid(LineRec, 263, 12, False))
            ' cdrugmargin and cschong get no field in this layout. The integer 0 becomes the
            ' String "0" through the implicit conversion that Option Strict Off permits.
            f0604_cdrugmargin = 0
            f0604_cschong = 0
            ' Characters 275 to 310, between ccbchung (263..274) and cachongkumak, are not read in
            ' this layout.
            f0604_cachongkumak = Trim(HMid(LineRec, 311, 12, False))
            f0604_cbhbonkumak = Trim(HMid(LineRec, 323, 12, False))
            f0604_cpchongkumak = Trim(HMid(LineRec, 335, 12, False))
            f0604_cpbonkumak = Trim(HMid(LineRec, 347, 12, False))
            f0604_cpchungkumak = Trim(HMid(LineRec, 359, 12, False))
            f0604_cpbchungkumak = Trim(HMid(LineRec, 371, 12, False))
            ' SBTYP is a single character at 383, directly after cpbchungkumak (371..382), and the
            ' f0604_s fields follow it from 384. Because it marks this boundary in each layout,
            ' its position shifts with everything before it: 383, 287, 251, 239, 203, 167 and 145
            ' going down the branches.
            SBTYP = Trim(HMid(LineRec, 383, 1, False))
            f0604_sgunsusogae = Trim(HMid(LineRec, 384, 6, False))
            f0604_schongsogae = Trim(HMid(LineRec, 390, 12, False))
            f0604_sbonsogae = Trim(HMid(LineRec, 402, 12, False))
            f0604_ssangkumak = Trim(HMid(LineRec, 414, 12, False))
            f0604_sdaebulkumak = Trim(HMid(LineRec, 426, 12, False))
            f0604_sjangkumak = Trim(HMid(LineRec, 438, 12, False))
            f0604_sbohosogae = Trim(HMid(LineRec, 450, 12, False))
            f0604_sjahwakgunsu = Trim(HMid(LineRec, 462, 6, False))
            f0604_sbonhwankumak = Trim(HMid(LineRec, 468, 12, False))
            f0604_sbhbonminus = Trim(HMid(LineRec, 480, 12, False))
            ' pbonminus, sbonminus, pbonadd and sbonadd are read only in this layout. They are
            ' interleaved with sbhbonminus and sbhbonadd in 12-character steps from 480 to 563.
            f0604_pbonminus = Trim(HMid(LineRec, 492, 12, False))
            f0604_sbonminus = Trim(HMid(LineRec, 504, 12, False))
            f0604_sbonaddkumak = Trim(HMid(LineRec, 516, 12, False))
            f0604_sbhbonadd = Trim(HMid(LineRec, 528, 12, False))
            f0604_pbonadd = Trim(HMid(LineRec, 540, 12, False))
            f0604_sbonadd = Trim(HMid(LineRec, 552, 12, False))
            f0604_ssutakkumak = Trim(HMid(LineRec, 564, 12, False))
            f0604_ssimsakumak = Trim(HMid(LineRec, 576, 12, False))
            f0604_schong = Trim(HMid(LineRec, 588, 12, False))
            f0604_sbchung = Trim(HMid(LineRec, 600, 12, False))
            f0604_ssbchung = Trim(HMid(LineRec, 612, 12, False))
            ' As with the c fields, sdrugmargin, sschong and jdrugmargin get no field here and are
            ' stored as 0. Characters 624 to 659, between ssbchung (612..623) and sachongkumak at
            ' 660, are skipped.
            f0604_sdrugmargin = 0
            f0604_sschong = 0
            f0604_jdrugmargin = 0
            f0604_sachongkumak = Trim(HMid(LineRec, 660, 12, False))
            f0604_sbhbonkumak = Trim(HMid(LineRec, 672, 12, False))
            f0604_spchongkumak = Trim(HMid(LineRec, 684, 12, False))
            f0604_spbonkumak = Trim(HMid(LineRec, 696, 12, False))
            f0604_spchungkumak = Trim(HMid(LineRec, 708, 12, False))
            f0604_spbchungkumak = Trim(HMid(LineRec, 720, 12, False))
            ' These four are read in position order: jgunsu at 733, jchongsogae at 739, ggunsu
            ' at 764, then gjosogae at 782.
            f0604_jgunsu = Trim(HMid(LineRec, 733, 6, False))
            f0604_jchongsogae = Trim(HMid(LineRec, 739, 12, False))
            f0604_ggunsu = Trim(HMid(LineRec, 764, 6, False))
            f0604_gjosogae = Trim(HMid(LineRec, 782, 12, False))
        ElseIf RecCode = "085" Then
            ' The "085" layout carries all five drug margin fields (cdrugmargin 227, cschong 239,
            ' sdrugmargin 480, sschong 492, jdrugmargin 504). It has none of the cp, sp,
            ' pbonminus, pbonadd, sbonminus or sbonadd fields, which therefore stay 0.
            JupsuNO = Trim(HMid(LineRec, 9, 7, False))
            jupnum = Trim(HMid(LineRec, 16, 5, False))
            jupseq = Trim(HMid(LineRec, 21, 3, False))
            ChungguNO = Trim(HMid(LineRec, 24, 10, False))
            MCNum = Trim(HMid(LineRec, 34, 1, False))
            f0604_cgunsusogae = Trim(HMid(LineRec, 35, 6, False))
            f0604_cchongsogae = Trim(HMid(LineRec, 41, 12, False))
            f0604_cbonsogae = Trim(HMid(LineRec, 53, 12, False))
            f0604_csangkumak = Trim(HMid(LineRec, 65, 12, False))
            f0604_cjangkumak = Trim(HMid(LineRec, 89, 12, False))
            f0604_cbohosogae = Trim(HMid(LineRec, 101, 12, False))
            f0604_cchong = Trim(HMid(LineRec, 191, 12, False))
            f0604_cbchung = Trim(HMid(LineRec, 203, 12, False))
            f0604_ccbchung = Trim(HMid(LineRec, 215, 12, False))
            f0604_cdrugmargin = Trim(HMid(LineRec, 227, 12, False))
            f0604_cschong = Trim(HMid(LineRec, 239, 12, False))
            f0604_cachongkumak = Trim(HMid(LineRec, 263, 12, False))
            f0604_cbhbonkumak = Trim(HMid(LineRec, 275, 12, False))
            SBTYP = Trim(HMid(LineRec, 287, 1, False))
            f0604_sgunsusogae = Trim(HMid(LineRec, 288, 6, False))
            f0604_schongsogae = Trim(HMid(LineRec, 294, 12, False))
            f0604_sbonsogae = Trim(HMid(LineRec, 306, 12, False))
            f0604_ssangkumak = Trim(HMid(LineRec, 318, 12, False))
            f0604_sdaebulkumak = Trim(HMid(LineRec, 330, 12, False))
            f0604_sjangkumak = Trim(HMid(LineRec, 342, 12, False))
            f0604_sbohosogae = Trim(HMid(LineRec, 354, 12, False))
            f0604_sjahwakgunsu = Trim(HMid(LineRec, 366, 6, False))
            f0604_sbonhwankumak = Trim(HMid(LineRec, 372, 12, False))
            f0604_sbhbonminus = Trim(HMid(LineRec, 384, 12, False))
            f0604_sbonaddkumak = Trim(HMid(LineRec, 396, 12, False))
            f0604_sbhbonadd = Trim(HMid(LineRec, 408, 12, False))
            f0604_ssutakkumak = Trim(HMid(LineRec, 420, 12, False))
            f0604_ssimsakumak = Trim(HMid(LineRec, 432, 12, False))
            f0604_schong = Trim(HMid(LineRec, 444, 12, False))
            f0604_sbchung = Trim(HMid(LineRec, 456, 12, False))
            f0604_ssbchung = Trim(HMid(LineRec, 468, 12, False))
            f0604_sdrugmargin = Trim(HMid(LineRec, 480, 12, False))
            f0604_sschong = Trim(HMid(LineRec, 492, 12, False))
            f0604_jdrugmargin = Trim(HMid(LineRec, 504, 12, False))
            f0604_sachongkumak = Trim(HMid(LineRec, 516, 12, False))
            f0604_sbhbonkumak = Trim(HMid(LineRec, 528, 12, False))
            f0604_jgunsu = Trim(HMid(LineRec, 541, 6, False))
            f0604_jchongsogae = Trim(HMid(LineRec, 547, 12, False))
            f0604_ggunsu = Trim(HMid(LineRec, 572, 6, False))
            f0604_gjosogae = Trim(HMid(LineRec, 590, 12, False))
        ElseIf RecCode = "083" Then
            '---- 2010.01.05 의료보호 삭제
            JupsuNO = Trim(HMid(LineRec, 9, 7, False))
            ' The "083" layout reads the same fields as "085" except cbhbonkumak, sbhbonminus,
            ' sbhbonadd and sbhbonkumak, which keep 0. Its cchong group begins at 167, 24
            ' characters before the "085" position.
            jupnum = Trim(HMid(LineRec, 16, 5, False))
            jupseq = Trim(HMid(LineRec, 21, 3, False))
            ChungguNO = Trim(HMid(LineRec, 24, 10, False))
            MCNum = Trim(HMid(LineRec, 34, 1, False))
            f0604_cgunsusogae = Trim(HMid(LineRec, 35, 6, False))
            f0604_cchongsogae = Trim(HMid(LineRec, 41, 12, False))
            f0604_cbonsogae = Trim(HMid(LineRec, 53, 12, False))
            f0604_csangkumak = Trim(HMid(LineRec, 65, 12, False))
            f0604_cjangkumak = Trim(HMid(LineRec, 89, 12, False))
            f0604_cbohosogae = Trim(HMid(LineRec, 101, 12, False))
            f0604_cchong = Trim(HMid(LineRec, 167, 12, False))
            f0604_cbchung = Trim(HMid(LineRec, 179, 12, False))
            f0604_ccbchung = Trim(HMid(LineRec, 191, 12, False))
            f0604_cdrugmargin = Trim(HMid(LineRec, 203, 12, False))
            f0604_cschong = Trim(HMid(LineRec, 215, 12, False))
            f0604_cachongkumak = Trim(HMid(LineRec, 239, 12, False))
            SBTYP = Trim(HMid(LineRec, 251, 1, False))
            f0604_sgunsusogae = Trim(HMid(LineRec, 252, 6, False))
            f0604_schongsogae = Trim(HMid(LineRec, 258, 12, False))
            f0604_sbonsogae = Trim(HMid(LineRec, 270, 12, False))
            f0604_ssangkumak = Trim(HMid(LineRec, 282, 12, False))
            f0604_sdaebulkumak = Trim(HMid(LineRec, 294, 12, False))
            f0604_sjangkumak = Trim(HMid(LineRec, 306, 12, False))
            f0604_sbohosogae = Trim(HMid(LineRec, 318, 12, False))
            f0604_sjahwakgunsu = Trim(HMid(LineRec, 330, 6, False))
            f0604_sbonhwankumak = Trim(HMid(LineRec, 336, 12, False))
            f0604_sbonaddkumak = Trim(HMid(LineRec, 348, 12, False))
            f0604_ssutakkumak = Trim(HMid(LineRec, 360, 12, False))
            f0604_ssimsakumak = Trim(HMid(LineRec, 372, 12, False))
            f0604_schong = Trim(HMid(LineRec, 384, 12, False))
            f0604_sbchung = Trim(HMid(LineRec, 396, 12, False))
            f0604_ssbchung = Trim(HMid(LineRec, 408, 12, False))
            f0604_sdrugmargin = Trim(HMid(LineRec, 420, 12, False))
            f0604_sschong = Trim(HMid(LineRec, 432, 12, False))
            f0604_jdrugmargin = Trim(HMid(LineRec, 444, 12, False))
            f0604_sachongkumak = Trim(HMid(LineRec, 456, 12, False))
            f0604_jgunsu = Trim(HMid(LineRec, 469, 6, False))
            f0604_jchongsogae = Trim(HMid(LineRec, 475, 12, False))
            f0604_ggunsu = Trim(HMid(LineRec, 500, 6, False))
            f0604_gjosogae = Trim(HMid(LineRec, 518, 12, False))
        ElseIf RecCode = "080" Or RecCode = "081" Or RecCode = "082" Then
            '---- 2010.01.05 의료보호 삭제
            JupsuNO = Trim(HMid(LineRec, 9, 7, False))
            ' Codes "080" to "082" share one layout: the "083" fields without cachongkumak and
            ' sachongkumak. SBTYP therefore sits at 239, 12 characters earlier than in "083".
            jupnum = Trim(HMid(LineRec, 16, 5, False))
            jupseq = Trim(HMid(LineRec, 21, 3, False))
            ChungguNO = Trim(HMid(LineRec, 24, 10, False))
            MCNum = Trim(HMid(LineRec, 34, 1, False))
            f0604_cgunsusogae = Trim(HMid(LineRec, 35, 6, False))
            f0604_cchongsogae = Trim(HMid(LineRec, 41, 12, False))
            f0604_cbonsogae = Trim(HMid(LineRec, 53, 12, False))
            f0604_csangkumak = Trim(HMid(LineRec, 65, 12, False))
            f0604_cjangkumak = Trim(HMid(LineRec, 89, 12, False))
            f0604_cbohosogae = Trim(HMid(LineRec, 101, 12, False))
            f0604_cchong = Trim(HMid(LineRec, 167, 12, False))
            f0604_cbchung = Trim(HMid(LineRec, 179, 12, False))
            f0604_ccbchung = Trim(HMid(LineRec, 191, 12, False))
            f0604_cdrugmargin = Trim(HMid(LineRec, 203, 12, False))
            f0604_cschong = Trim(HMid(LineRec, 215, 12, False))
            SBTYP = Trim(HMid(LineRec, 239, 1, False))
            f0604_sgunsusogae = Trim(HMid(LineRec, 240, 6, False))
            f0604_schongsogae = Trim(HMid(LineRec, 246, 12, False))
            f0604_sbonsogae = Trim(HMid(LineRec, 258, 12, False))
            f0604_ssangkumak = Trim(HMid(LineRec, 270, 12, False))
            f0604_sdaebulkumak = Trim(HMid(LineRec, 282, 12, False))
            f0604_sjangkumak = Trim(HMid(LineRec, 294, 12, False))
            f0604_sbohosogae = Trim(HMid(LineRec, 306, 12, False))
            f0604_sjahwakgunsu = Trim(HMid(LineRec, 318, 6, False))
            f0604_sbonhwankumak = Trim(HMid(LineRec, 324, 12, False))
            f0604_sbonaddkumak = Trim(HMid(LineRec, 336, 12, False))
            f0604_ssutakkumak = Trim(HMid(LineRec, 348, 12, False))
            f0604_ssimsakumak = Trim(HMid(LineRec, 360, 12, False))
            f0604_schong = Trim(HMid(LineRec, 372, 12, False))
            f0604_sbchung = Trim(HMid(LineRec, 384, 12, False))
            f0604_ssbchung = Trim(HMid(LineRec, 396, 12, False))
            f0604_sdrugmargin = Trim(HMid(LineRec, 408, 12, False))
            f0604_sschong = Trim(HMid(LineRec, 420, 12, False))
            f0604_jdrugmargin = Trim(HMid(LineRec, 432, 12, False))
            f0604_jgunsu = Trim(HMid(LineRec, 445, 6, False))
            f0604_jchongsogae = Trim(HMid(LineRec, 451, 12, False))
            f0604_ggunsu = Trim(HMid(LineRec, 476, 6, False))
            f0604_gjosogae = Trim(HMid(LineRec, 494, 12, False))
        ElseIf RecCode = "062" Or RecCode = "063" Or RecCode = "064" Or RecCode = "065" Or RecCode = "066" Or RecCode = "067" Or RecCode = "068" Or RecCode = "069" Then
            '---- 2010.01.25 의료보호 상수개인 항목 추가
            JupsuNO = Trim(HMid(LineRec, 9, 7, False))
            ' Codes "062" to "069" share a layout with no drug margin fields and none of
            ' cachongkumak, sachongkumak or the bh fields. The cchong/cbchung/ccbchung and
            ' schong/sbchung/ssbchung groups are still read, and SBTYP is at 203.
            jupnum = Trim(HMid(LineRec, 16, 5, False))
            jupseq = Trim(HMid(LineRec, 21, 3, False))
            ChungguNO = Trim(HMid(LineRec, 24, 10, False))
            MCNum = Trim(HMid(LineRec, 34, 1, False))
            f0604_cgunsusogae = Trim(HMid(LineRec, 35, 6, False))
            f0604_cchongsogae = Trim(HMid(LineRec, 41, 12, False))
            f0604_cbonsogae = Trim(HMid(LineRec, 53, 12, False))
            f0604_csangkumak = Trim(HMid(LineRec, 65, 12, False))
            f0604_cjangkumak = Trim(HMid(LineRec, 89, 12, False))
            f0604_cbohosogae = Trim(HMid(LineRec, 101, 12, False))
            f0604_cchong = Trim(HMid(LineRec, 167, 12, False))
            f0604_cbchung = Trim(HMid(LineRec, 179, 12, False))
            f0604_ccbchung = Trim(HMid(LineRec, 191, 12, False))
            SBTYP = Trim(HMid(LineRec, 203, 1, False))
            f0604_sgunsusogae = Trim(HMid(LineRec, 204, 6, False))
            f0604_schongsogae = Trim(HMid(LineRec, 210, 12, False))
            f0604_sbonsogae = Trim(HMid(LineRec, 222, 12, False))
            f0604_ssangkumak = Trim(HMid(LineRec, 234, 12, False))
            f0604_sdaebulkumak = Trim(HMid(LineRec, 246, 12, False))
            f0604_sjangkumak = Trim(HMid(LineRec, 258, 12, False))
            f0604_sbohosogae = Trim(HMid(LineRec, 270, 12, False))
            f0604_sjahwakgunsu = Trim(HMid(LineRec, 282, 6, False))
            f0604_sbonhwankumak = Trim(HMid(LineRec, 288, 12, False))
            f0604_sbonaddkumak = Trim(HMid(LineRec, 300, 12, False))
            f0604_ssutakkumak = Trim(HMid(LineRec, 312, 12, False))
            f0604_ssimsakumak = Trim(HMid(LineRec, 324, 12, False))
            f0604_schong = Trim(HMid(LineRec, 336, 12, False))
            f0604_sbchung = Trim(HMid(LineRec, 348, 12, False))
            f0604_ssbchung = Trim(HMid(LineRec, 360, 12, False))
            f0604_jgunsu = Trim(HMid(LineRec, 373, 6, False))
            f0604_jchongsogae = Trim(HMid(LineRec, 379, 12, False))
            f0604_ggunsu = Trim(HMid(LineRec, 404, 6, False))
            f0604_gjosogae = Trim(HMid(LineRec, 422, 12, False))
            ' -------------------------------------------------------------
        ElseIf RecCode = "060" Or RecCode = "061" Then
            ' ---------------------------
            JupsuNO = Trim(HMid(LineRec, 9, 7, False))
            ' Codes "060" and "061" read only the basic c and s fields: no cjangkumak, no cchong
            ' group and no schong group, so those columns are written as 0. SBTYP is at 167, where
            ' the cchong group begins in the "062" to "083" layouts.
            jupnum = Trim(HMid(LineRec, 16, 5, False))
            jupseq = Trim(HMid(LineRec, 21, 3, False))
            ChungguNO = Trim(HMid(LineRec, 24, 10, False))
            MCNum = Trim(HMid(LineRec, 34, 1, False))
            f0604_cgunsusogae = Trim(HMid(LineRec, 35, 6, False))
            f0604_cchongsogae = Trim(HMid(LineRec, 41, 12, False))
            f0604_cbonsogae = Trim(HMid(LineRec, 53, 12, False))
            f0604_csangkumak = Trim(HMid(LineRec, 65, 12, False))
            f0604_cbohosogae = Trim(HMid(LineRec, 101, 12, False))
            SBTYP = Trim(HMid(LineRec, 167, 1, False))
            f0604_sgunsusogae = Trim(HMid(LineRec, 168, 6, False))
            f0604_schongsogae = Trim(HMid(LineRec, 174, 12, False))
            f0604_sbonsogae = Trim(HMid(LineRec, 186, 12, False))
            f0604_ssangkumak = Trim(HMid(LineRec, 198, 12, False))
            f0604_sdaebulkumak = Trim(HMid(LineRec, 210, 12, False))
            f0604_sjangkumak = Trim(HMid(LineRec, 222, 12, False))
            f0604_sbohosogae = Trim(HMid(LineRec, 234, 12, False))
            f0604_sjahwakgunsu = Trim(HMid(LineRec, 246, 6, False))
            f0604_sbonhwankumak = Trim(HMid(LineRec, 252, 12, False))
            f0604_sbonaddkumak = Trim(HMid(LineRec, 264, 12, False))
            f0604_ssutakkumak = Trim(HMid(LineRec, 276, 12, False))
            f0604_ssimsakumak = Trim(HMid(LineRec, 288, 12, False))
            f0604_jgunsu = Trim(HMid(LineRec, 301, 6, False))
            f0604_jchongsogae = Trim(HMid(LineRec, 307, 12, False))
            f0604_ggunsu = Trim(HMid(LineRec, 332, 6, False))
            f0604_gjosogae = Trim(HMid(LineRec, 350, 12, False))
        Else
            ' Any other code lands here, including codes below "060" and those between the listed
            ' ones, such as "070" to "079", "084" and "086" to "088". This layout has no ChungguNO
            ' field, so MCNum moves to 24 and later fields start 10 characters earlier
            ' (cgunsusogae at 25 instead of 35). csangkumak and ssangkumak are not read and stay
            ' 0.
            JupsuNO = Trim(HMid(LineRec, 9, 7, False))
            jupnum = Trim(HMid(LineRec, 16, 5, False))
            jupseq = Trim(HMid(LineRec, 21, 3, False))
            MCNum = Trim(HMid(LineRec, 24, 1, False))
            f0604_cgunsusogae = Trim(HMid(LineRec, 25, 6, False))
            f0604_cchongsogae = Trim(HMid(LineRec, 31, 12, False))
            f0604_cbonsogae = Trim(HMid(LineRec, 43, 12, False))
            f0604_cbohosogae = Trim(HMid(LineRec, 79, 12, False))
            SBTYP = Trim(HMid(LineRec, 145, 1, False))
            f0604_sgunsusogae = Trim(HMid(LineRec, 146, 6, False))
            f0604_schongsogae = Trim(HMid(LineRec, 152, 12, False))
            f0604_sbonsogae = Trim(HMid(LineRec, 164, 12, False))
            f0604_sdaebulkumak = Trim(HMid(LineRec, 176, 12, False))
            f0604_sjangkumak = Trim(HMid(LineRec, 188, 12, False))
            f0604_sbohosogae = Trim(HMid(LineRec, 200, 12, False))
            f0604_sjahwakgunsu = Trim(HMid(LineRec, 212, 6, False))
            f0604_sbonhwankumak = Trim(HMid(LineRec, 218, 12, False))
            f0604_sbonaddkumak = Trim(HMid(LineRec, 230, 12, False))
            f0604_ssutakkumak = Trim(HMid(LineRec, 242, 12, False))
            f0604_ssimsakumak = Trim(HMid(LineRec, 254, 12, False))
            f0604_jgunsu = Trim(HMid(LineRec, 267, 6, False))
            f0604_jchongsogae = Trim(HMid(LineRec, 273, 12, False))
            f0604_ggunsu = Trim(HMid(LineRec, 298, 6, False))
            f0604_gjosogae = Trim(HMid(LineRec, 316, 12, False))
            ' With no claim number in the line, ChungguNO is looked up from JupsuNO through
            ' ChungguNORead. If that yields Nothing, the If(ChungguNO, "") in the VALUES list
            ' writes an empty string instead.
            ChungguNO = ChungguNORead(JupsuNO)
        End If
        '---------------- 3.4. 요양기관번호 세부번호 누락되는 경우에 대비 방어로직 추가 ------------------------------------- sta --
        If IsNumeric(f0604_cgunsusogae) = False Then
            ' Every numeric field is spliced into the SQL below without quotes, so a blank or
            ' non-numeric value would leave an empty slot or stray text in the VALUES list. Each
            ' check replaces such a value with 0. Example: a 12-character field of spaces trims to
            ' "", IsNumeric("") is False, and 0 is written. A preset "0" passes unchanged.
            f0604_cgunsusogae = 0
        End If
        If IsNumeric(f0604_cchongsogae) = False Then
            f0604_cchongsogae = 0
        End If
        If IsNumeric(f0604_cbonsogae) = False Then
            f0604_cbonsogae = 0
        End If
        If IsNumeric(f0604_csangkumak) = False Then
            f0604_csangkumak = 0
        End If
        If IsNumeric(f0604_cbohosogae) = False Then
            f0604_cbohosogae = 0
        End If
        If IsNumeric(f0604_sgunsusogae) = False Then
            f0604_sgunsusogae = 0
        End If
        If IsNumeric(f0604_schongsogae) = False Then
            f0604_schongsogae = 0
        End If
        If IsNumeric(f0604_sbonsogae) = False Then
            f0604_sbonsogae = 0
        End If
        If IsNumeric(f0604_ssangkumak) = False Then
            f0604_ssangkumak = 0
        End If
        If IsNumeric(f0604_sdaebulkumak) = False Then
            f0604_sdaebulkumak = 0
        End If
        If IsNumeric(f0604_sjangkumak) = False Then
            f0604_sjangkumak = 0
        End If
        If IsNumeric(f0604_sbohosogae) = False Then
            f0604_sbohosogae = 0
        End If
        If IsNumeric(f0604_sjahwakgunsu) = False Then
            f0604_sjahwakgunsu = 0
        End If
        If IsNumeric(f0604_sbonhwankumak) = False Then
            f0604_sbonhwankumak = 0
        End If
        If IsNumeric(f0604_sbonaddkumak) = False Then
            f0604_sbonaddkumak = 0
        End If
        If IsNumeric(f0604_ssutakkumak) = False Then
            f0604_ssutakkumak = 0
        End If
        If IsNumeric(f0604_ssimsakumak) = False Then
            f0604_ssimsakumak = 0
        End If
        If IsNumeric(f0604_jgunsu) = False Then
            f0604_jgunsu = 0
        End If
        If IsNumeric(f0604_jchongsogae) = False Then
            f0604_jchongsogae = 0
        End If
        If IsNumeric(f0604_ggunsu) = False Then
            f0604_ggunsu = 0
        End If
        If IsNumeric(f0604_gjosogae) = False Then
            f0604_gjosogae = 0
        End If
        ' The checks from here on cover fields that only some layouts read. Fields a branch
        ' skipped are still "0" and pass; the checks matter for values actually taken from the
        ' line, such as a blank cchong in a "062" record.
        If IsNumeric(f0604_cchong) = False Then
            f0604_cchong = 0
        End If
        If IsNumeric(f0604_cbchung) = False Then
            f0604_cbchung = 0
        End If
        If IsNumeric(f0604_ccbchung) = False Then
            f0604_ccbchung = 0
        End If
        If IsNumeric(f0604_schong) = False Then
            f0604_schong = 0
        End If
        If IsNumeric(f0604_sbchung) = False Then
            f0604_sbchung = 0
        End If
        If IsNumeric(f0604_ssbchung) = False Then
            f0604_ssbchung = 0
        End If
        If IsNumeric(f0604_cdrugmargin) = False Then
            f0604_cdrugmargin = 0
        End If
        If IsNumeric(f0604_cschong) = False Then
            f0604_cschong = 0
        End If
        If IsNumeric(f0604_sdrugmargin) = False Then
            f0604_sdrugmargin = 0
        End If
        If IsNumeric(f0604_sschong) = False Then
            f0604_sschong = 0
        End If
        If IsNumeric(f0604_jdrugmargin) = False Then
            f0604_jdrugmargin = 0
        End If
        If IsNumeric(f0604_cjangkumak) = False Then
            f0604_cjangkumak = 0
        End If
        If IsNumeric(f0604_cachongkumak) = False Then
            f0604_cachongkumak = 0
        End If
        If IsNumeric(f0604_sachongkumak) = False Then
            f0604_sachongkumak = 0
        End If
        If IsNumeric(f0604_sbhbonminus) = False Then
            f0604_sbhbonminus = 0
        End If
        If IsNumeric(f0604_sbhbonadd) = False Then
            f0604_sbhbonadd = 0
        End If
        If IsNumeric(f0604_cbhbonkumak) = False Then
            f0604_cbhbonkumak = 0
        End If
        If IsNumeric(f0604_sbhbonkumak) = False Then
            f0604_sbhbonkumak = 0
        End If
        If IsNumeric(f0604_pbonminus) = False Then
            f0604_pbonminus = 0
        End If
        If IsNumeric(f0604_pbonadd) = False Then
            f0604_pbonadd = 0
        End If
        If IsNumeric(f0604_cpchongkumak) = False Then
            f0604_cpchongkumak = 0
        End If
        If IsNumeric(f0604_cpbonkumak) = False Then
            f0604_cpbonkumak = 0
        End If
        If IsNumeric(f0604_cpchungkumak) = False Then
            f0604_cpchungkumak = 0
        End If
        If IsNumeric(f0604_cpbchungkumak) = False Then
            f0604_cpbchungkumak = 0
        End If
        If IsNumeric(f0604_spchongkumak) = False Then
            f0604_spchongkumak = 0
        End If
        If IsNumeric(f0604_spbonkumak) = False Then
            f0604_spbonkumak = 0
        End If
        If IsNumeric(f0604_spchungkumak) = False Then
            f0604_spchungkumak = 0
        End If
        If IsNumeric(f0604_spbchungkumak) = False Then
            f0604_spbchungkumak = 0
        End If
        If IsNumeric(f0604_sbonminus) = False Then
            f0604_sbonminus = 0
        End If
        If IsNumeric(f0604_sbonadd) = False Then
            f0604_sbonadd = 0
        End If
        '---------------- 3.4. 요양기관번호 세부번호 누락되는 경우에 대비 방어로직 추가 ------------------------------------- end --

        SQLCmd = " REPLACE INTO f0604 "
        ' REPLACE INTO is MySQL's insert that first deletes any existing row with the same primary
        ' or unique key value. Processing the same record again therefore overwrites its row
        ' instead of failing with a duplicate key error. The list names 56 columns.
        SQLCmd = SQLCmd & " ( f0604_schasu, f0604_jupnum, f0604_mcnum, f0604_chilyun, f0604_cnum, f0604_cgunsusogae, f0604_cchongsogae, f0604_cbonsogae, f0604_csangkumak, f0604_cbohosogae, "
        SQLCmd = SQLCmd & " f0604_sgunsusogae, f0604_schongsogae, f0604_sbonsogae, f0604_ssangkumak, f0604_sdaebulkumak, f0604_sjangkumak, f0604_sbohosogae, f0604_sjahwakgunsu, f0604_sbonhwankumak, "
        SQLCmd = SQLCmd & " f0604_sbonaddkumak, f0604_ssutakkumak, f0604_ssimsakumak, f0604_jgunsu, f0604_jchongsogae, f0604_ggunsu, f0604_gjosogae, f0604_cchong, f0604_cbchung, f0604_ccbchung, "
        SQLCmd = SQLCmd & " f0604_schong, f0604_sbchung, f0604_ssbchung, f0604_cdrugmargin, f0604_cschong, f0604_sdrugmargin, f0604_sschong, f0604_jdrugmargin, f0604_cjangkumak, f0604_cachongkumak, "
        SQLCmd = SQLCmd & " f0604_sachongkumak, f0604_sbhbonminus, f0604_sbhbonadd, f0604_cbhbonkumak, f0604_sbhbonkumak, f0604_pbonminus, f0604_pbonadd, f0604_cpchongkumak, f0604_cpbonkumak, "
        SQLCmd = SQLCmd & " f0604_cpchungkumak, f0604_cpbchungkumak, f0604_spchongkumak, f0604_spbonkumak, f0604_spchungkumak, f0604_spbchungkumak, f0604_sbonminus, f0604_sbonadd ) "
        ' The five head values are wrapped in single quotes after MySqlHelper.EscapeString escapes
        ' quote and backslash characters in them, and If(ChungguNO, "") turns a Nothing claim
        ' number into an empty string. All other values follow as bare numbers.
        SQLCmd = SQLCmd & " VALUES ( "
        ' The values are matched to the column list by position only. The first five go in this
        ' order: sChasu to f0604_schasu, JupsuNO to f0604_jupnum, jupnum to f0604_mcnum, jupseq to
        ' f0604_chilyun, ChungguNO to f0604_cnum. Adding or moving a column means editing both
        ' lists in step.
        SQLCmd = SQLCmd & " '" & MySqlHelper.EscapeString(sChasu) & "', '" & MySqlHelper.EscapeString(JupsuNO) & "', '" & MySqlHelper.EscapeString(jupnum) & "', '" & MySqlHelper.EscapeString(jupseq) & "', '" & MySqlHelper.EscapeString(If(ChungguNO, "")) & "', " & f0604_cgunsusogae & ", " & f0604_cchongsogae & ", " & f0604_cbonsogae & ", "
        ' The remaining 51 values are spliced in as they stand, which is why the IsNumeric step
        ' must run first: each must be a numeric literal or the statement will not parse. Counting
        ' both lists gives 56 columns and 56 values.
        SQLCmd = SQLCmd & " " & f0604_csangkumak & ", " & f0604_cbohosogae & ", " & f0604_sgunsusogae & ", " & f0604_schongsogae & ", " & f0604_sbonsogae & ", " & f0604_ssangkumak & ", " & f0604_sdaebulkumak & ", " & f0604_sjangkumak & ", "
        SQLCmd = SQLCmd & " " & f0604_sbohosogae & ", " & f0604_sjahwakgunsu & ", " & f0604_sbonhwankumak & ", " & f0604_sbonaddkumak & ", " & f0604_ssutakkumak & ", " & f0604_ssimsakumak & ", " & f0604_jgunsu & ", "
        SQLCmd = SQLCmd & " " & f0604_jchongsogae & ", " & f0604_ggunsu & ", " & f0604_gjosogae & ", " & f0604_cchong & ", " & f0604_cbchung & ", " & f0604_ccbchung & ", " & f0604_schong & ", " & f0604_sbchung & ", " & f0604_ssbchung & ", "
        SQLCmd = SQLCmd & " " & f0604_cdrugmargin & ", " & f0604_cschong & ", " & f0604_sdrugmargin & ", " & f0604_sschong & ", " & f0604_jdrugmargin & ", " & f0604_cjangkumak & ", " & f0604_cachongkumak & ", " & f0604_sachongkumak & ", "
        SQLCmd = SQLCmd & " " & f0604_sbhbonminus & ", " & f0604_sbhbonadd & ", " & f0604_cbhbonkumak & ", " & f0604_sbhbonkumak & ", " & f0604_pbonminus & ", " & f0604_pbonadd & ", " & f0604_cpchongkumak & ", " & f0604_cpbonkumak & ", "
        SQLCmd = SQLCmd & " " & f0604_cpchungkumak & ", " & f0604_cpbchungkumak & ", " & f0604_spchongkumak & ", " & f0604_spbonkumak & ", " & f0604_spchungkumak & ", " & f0604_spbchungkumak & ", " & f0604_sbonminus & ", " & f0604_sbonadd & " ) "

        ' The whole row is written by this single call with myCon and WSREC.DBDir. There is no
        ' other write in the method, so the early exit after the version check means nothing
        ' reaches f0604 for that record.
        Call My_EXECUTE(myCon, SQLCmd, WSREC.DBDir)

    End Sub
#End Region

End Class
