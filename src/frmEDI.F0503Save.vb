Imports cspModCommon.modCommon

Partial Public Class frmEDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads one fixed-width record into the text fields F0 to F91, normalises them and writes them
    ''' as one row of f0503 with a single REPLACE statement. The field positions depend on the
    ''' layout code that F050VersionCheck returns. When that code is blank, nothing is parsed past
    ''' the header and nothing is written.
    ''' </summary>
    Private Sub F0503Save(ByVal LineRec As String)
        ' F0 to F91 all hold text, including the amounts, which stay strings such as "0" or "1234"
        ' until NumSql formats them. Each Fn becomes the nth value of the VALUES list, so it lands
        ' in the (n+1)th column of the column list. F0 goes to f0503_jchasu, F8 to f0503_jumin and
        ' F51 to f0503_bigo.
        Dim F0 As String = ""
        Dim F1 As String = ""
        Dim F2 As String = ""
        Dim F3 As String = ""
        Dim F4 As String = ""
        Dim F5 As String = ""
        Dim F6 As String = ""
        Dim F7 As String = ""
        Dim F8 As String = ""
        Dim F9 As String = ""

        Dim F10 As String = ""
        Dim F11 As String = ""
        Dim F12 As String = ""
        Dim F13 As String = ""
        Dim F14 As String = ""
        Dim F15 As String = ""
        Dim F16 As String = ""
        Dim F17 As String = ""
        Dim F18 As String = ""
        Dim F19 As String = ""

        Dim F20 As String = ""
        Dim F21 As String = ""
        Dim F22 As String = ""
        Dim F23 As String = ""
        Dim F24 As String = ""
        Dim F25 As String = ""
        Dim F26 As String = ""
        Dim F27 As String = ""
        Dim F28 As String = ""
        Dim F29 As String = ""

        Dim F30 As String = ""
        Dim F31 As String = ""
        Dim F32 As String = ""
        Dim F33 As String = ""
        Dim F34 As String = ""
        Dim F35 As String = ""
        Dim F36 As String = ""
        Dim F37 As String = ""
        Dim F38 As String = ""
        Dim F39 As String = ""

        Dim F40 As String = ""
        Dim F41 As String = ""
        Dim F42 As String = ""
        Dim F43 As String = ""
        Dim F44 As String = ""
        Dim F45 As String = ""
        Dim F46 As String = ""
        Dim F47 As String = ""
        Dim F48 As String = ""
        Dim F49 As String = ""

        Dim F50 As String = ""
        Dim F51 As String = ""
        Dim F52 As String = ""
        Dim F53 As String = ""
        Dim F54 As String = ""
        Dim F55 As String = ""
        Dim F56 As String = ""
        Dim F57 As String = ""
        Dim F58 As String = ""
        Dim F59 As String = ""

        Dim F60 As String = ""
        Dim F61 As String = ""
        Dim F62 As String = ""
        Dim F63 As String = ""
        Dim F64 As String = ""
        Dim F65 As String = ""
        Dim F66 As String = ""
        Dim F67 As String = ""
        Dim F68 As String = ""
        Dim F69 As String = ""

        Dim F70 As String = ""
        Dim F71 As String = ""
        Dim F72 As String = ""
        Dim F73 As String = ""
        Dim F74 As String = ""
        Dim F75 As String = ""
        Dim F76 As String = ""
        Dim F77 As String = ""
        Dim F78 As String = ""
        Dim F79 As String = ""

        Dim F80 As String = ""
        Dim F81 As String = ""
        Dim F82 As String = ""
        Dim F83 As String = ""
        Dim F84 As String = ""
        Dim F85 As String = ""
        Dim F86 As String = ""
        Dim F87 As String = ""
        Dim F88 As String = ""
        Dim F89 As String = ""

        Dim F90 As String = ""
        Dim F91 As String = ""
        ' SQL is built up piece by piece below and is executed once, only when the layout code is
        ' not blank.
        Dim SQL As String = ""
        '-------------------------------------------------------------------------------------------------
        F0 = Trim(HLeft(LineRec, 8, False))
        ' The four header fields sit at the same place in every layout. F0 is chars 1-8, F1 is
        ' 9-16, F2 is 17-23 and F3 is 24-26. Each start is the previous start plus its width, for
        ' example 9 + 8 = 17 and 17 + 7 = 24. They are read here because the layout is unknown
        ' until F050VersionCheck has seen them.
        F1 = Trim(HMid(LineRec, 9, 8, False))
        F2 = Trim(HMid(LineRec, 17, 7, False))
        F3 = Trim(HMid(LineRec, 24, 3, False))

        ' The trimmed result of F050VersionCheck decides two things: whether this record is saved
        ' at all, and which Select Case branch below supplies the field positions.
        Dim VerChk As String = F050VersionCheck(F0, F1, F2, F3)
        ' A blank result skips the whole body. No row is written, and this method raises nothing
        ' and shows nothing to signal the skip.
        If Not Trim(VerChk) = "" Then
            ' These defaults fill every field that some layout does not carry, so the INSERT
            ' always gets a value for each column. F52, F53, F57 and F58 are text and start empty;
            ' the rest are amounts. Assigning the number 0 to a String stores "0", which relies on
            ' Option Strict Off. F67 is not in this list, but it starts as "" and the IsNumeric
            ' step below turns it into "0" whenever no branch fills it.
            F52 = ""
            F53 = ""
            F54 = 0
            F55 = 0
            F56 = 0
            F57 = ""
            F58 = ""
            F59 = 0
            F60 = 0
            F61 = 0
            F62 = 0
            F63 = 0
            F64 = 0
            F65 = 0
            F66 = 0
            F68 = 0
            F69 = 0
            F70 = 0
            F71 = 0
            F72 = 0
            F73 = 0
            F74 = 0
            F75 = 0
            F76 = 0
            F77 = 0
            F78 = 0
            F79 = 0
            F80 = 0
            F81 = 0
            F82 = 0
            F83 = 0
            F84 = 0
            F85 = 0
            F86 = 0
            F87 = 0
            F88 = 0
            F89 = 0
            F90 = 0
            F91 = 0
            ' Select Case runs only the first branch whose test is true, comparing the trimmed
            ' code as text. A code that matches no branch, for example "070" or "084", leaves only
            ' F0 to F3 and the defaults set. The row is still written, with the other text fields
            ' empty and the other amounts zero.
            Select Case Trim(VerChk)
                ' This is a text comparison, so "089", "090" and "100" all take this branch. It
                ' works character by character: three-digit zero-padded codes sort as numbers do,
                ' but a shorter code such as "9" also lands here because "9" sorts after "0".
                Case Is >= "089"
                    ' Every branch re-reads F1 to F3 at the same positions used before the version
                    ' check, so these assignments give the same values as the earlier ones.
                    F1 = Trim(HMid(LineRec, 9, 8, False))
                    F2 = Trim(HMid(LineRec, 17, 7, False))
                    F3 = Trim(HMid(LineRec, 24, 3, False))
                    ' Within a layout each field starts where the previous one ended. F4 is 27-36
                    ' (27 + 10 = 37), F5 is 37-42 and F6 is 43-47. Changing one width therefore
                    ' moves every later start in the same branch.
                    F4 = Trim(HMid(LineRec, 27, 10, False))
                    F5 = Trim(HMid(LineRec, 37, 6, False))
                    F6 = Trim(HMid(LineRec, 43, 5, False))
                    F7 = Trim(HMid(LineRec, 48, 20, False))
                    F8 = Trim(HMid(LineRec, 68, 13, False))
                    F9 = Trim(HMid(LineRec, 81, 20, False))

                    F10 = Trim(HMid(LineRec, 101, 8, False))
                    F11 = Trim(HMid(LineRec, 109, 2, False))
                    F12 = Trim(HMid(LineRec, 111, 1, False))
                    F13 = Trim(HMid(LineRec, 112, 1, False))
                    F14 = Trim(HMid(LineRec, 113, 20, False))
                    ' F52 (1 char) and F53 (4 chars) sit between F14 and F15 at 133-137. Every
                    ' layout from 065 upward has them. The 063/064 layout does not, and there F15
                    ' starts at 133.
                    F52 = Trim(HMid(LineRec, 133, 1, False))
                    F53 = Trim(HMid(LineRec, 134, 4, False))
                    F15 = Trim(HMid(LineRec, 138, 1, False))
                    F16 = Trim(HMid(LineRec, 139, 8, False))
                    F17 = Trim(HMid(LineRec, 147, 4, False))

                    ' Here F18 is 6 chars wide (151-156), so the first 10-char amount, F19, starts
                    ' at 157. In layouts 080 and older F18 is 5 wide, and every later field in
                    ' those branches starts one char earlier.
                    F18 = Trim(HMid(LineRec, 151, 6, False))
                    F19 = Trim(HMid(LineRec, 157, 10, False))
                    F20 = Trim(HMid(LineRec, 167, 10, False))
                    F21 = Trim(HMid(LineRec, 177, 10, False))
                    ' The assignments follow the order of the fields in the record, not the order
                    ' of the variables. Fields added by newer layouts (F70, F76, F88 and so on)
                    ' are inserted between older ones, which is why the variable numbers jump
                    ' around.
                    F70 = Trim(HMid(LineRec, 187, 10, False))
                    F76 = Trim(HMid(LineRec, 197, 10, False))
                    F88 = Trim(HMid(LineRec, 207, 10, False))
                    F22 = Trim(HMid(LineRec, 217, 10, False))
                    F71 = Trim(HMid(LineRec, 227, 10, False))
                    F77 = Trim(HMid(LineRec, 237, 10, False))

                    F89 = Trim(HMid(LineRec, 247, 10, False))
                    F54 = Trim(HMid(LineRec, 257, 10, False))
                    F55 = Trim(HMid(LineRec, 267, 10, False))
                    F56 = Trim(HMid(LineRec, 277, 10, False))
                    F23 = Trim(HMid(LineRec, 287, 10, False))
                    F24 = Trim(HMid(LineRec, 297, 10, False))
                    F25 = Trim(HMid(LineRec, 307, 10, False))
                    F26 = Trim(HMid(LineRec, 317, 10, False))
                    F27 = Trim(HMid(LineRec, 327, 10, False))
                    F28 = Trim(HMid(LineRec, 337, 10, False))

                    F29 = Trim(HMid(LineRec, 347, 10, False))
                    F30 = Trim(HMid(LineRec, 357, 10, False))
                    F31 = Trim(HMid(LineRec, 367, 10, False))
                    ' This layout does not read F64 and F65. F31 ends at 376 (367 + 10 - 1) and
                    ' F68 starts at 397, so chars 377-396 are skipped. That 20-char gap is where
                    ' the 085 layout reads F64 and F65.
                    F64 = 0
                    F65 = 0
                    F68 = Trim(HMid(LineRec, 397, 10, False))
                    F72 = Trim(HMid(LineRec, 407, 10, False))
                    F78 = Trim(HMid(LineRec, 417, 10, False))
                    F79 = Trim(HMid(LineRec, 427, 10, False))
                    F80 = Trim(HMid(LineRec, 437, 10, False))

                    F81 = Trim(HMid(LineRec, 447, 10, False))
                    ' F32, F33, F34 and F62 are 3-char amounts at 457-468, and each one starts 3
                    ' chars after the previous.
                    F32 = Trim(HMid(LineRec, 457, 3, False))
                    F33 = Trim(HMid(LineRec, 460, 3, False))
                    F34 = Trim(HMid(LineRec, 463, 3, False))
                    F62 = Trim(HMid(LineRec, 466, 3, False))
                    ' F57 (1 char), F58 (4 chars) and F35 (4 chars) are text fields. They are
                    ' quoted in the SQL rather than passed through NumSql.
                    F57 = Trim(HMid(LineRec, 469, 1, False))
                    F58 = Trim(HMid(LineRec, 470, 4, False))
                    F35 = Trim(HMid(LineRec, 474, 4, False))
                    F36 = Trim(HMid(LineRec, 478, 10, False))
                    F73 = Trim(HMid(LineRec, 488, 10, False))

                    F82 = Trim(HMid(LineRec, 498, 10, False))
                    F90 = Trim(HMid(LineRec, 508, 10, False))
                    F37 = Trim(HMid(LineRec, 518, 10, False))
                    F74 = Trim(HMid(LineRec, 528, 10, False))
                    F83 = Trim(HMid(LineRec, 538, 10, False))
                    F91 = Trim(HMid(LineRec, 548, 10, False))
                    F59 = Trim(HMid(LineRec, 558, 10, False))
                    F60 = Trim(HMid(LineRec, 568, 10, False))
                    F61 = Trim(HMid(LineRec, 578, 10, False))
                    F38 = Trim(HMid(LineRec, 588, 10, False))

                    F39 = Trim(HMid(LineRec, 598, 10, False))
                    F40 = Trim(HMid(LineRec, 608, 10, False))
                    F41 = Trim(HMid(LineRec, 618, 10, False))
                    F42 = Trim(HMid(LineRec, 628, 10, False))
                    F43 = Trim(HMid(LineRec, 638, 10, False))
                    F44 = Trim(HMid(LineRec, 648, 10, False))
                    F45 = Trim(HMid(LineRec, 658, 10, False))
                    F46 = Trim(HMid(LineRec, 668, 10, False))
                    F47 = Trim(HMid(LineRec, 678, 10, False))
                    ' F66 and F67 are forced to zero here, and chars 688-707 are skipped. F47 ends
                    ' at 687 (678 + 10 - 1) and F69 starts at 708, which leaves the 20 chars where
                    ' the 085 layout reads F66 and F67.
                    F66 = 0

                    F67 = 0
                    F69 = Trim(HMid(LineRec, 708, 10, False))
                    F75 = Trim(HMid(LineRec, 718, 10, False))
                    F84 = Trim(HMid(LineRec, 728, 10, False))
                    F85 = Trim(HMid(LineRec, 738, 10, False))
                    F86 = Trim(HMid(LineRec, 748, 10, False))
                    F87 = Trim(HMid(LineRec, 758, 10, False))
                    ' F48, F49, F50 and F63 are 3-char amounts at 768-779.
                    F48 = Trim(HMid(LineRec, 768, 3, False))
                    F49 = Trim(HMid(LineRec, 771, 3, False))
                    F50 = Trim(HMid(LineRec, 774, 3, False))

                    F63 = Trim(HMid(LineRec, 777, 3, False))
                    ' F51 is the trailing 1750-char block. It starts right after F63 (777 + 3 =
                    ' 780) and is stored as quoted text in f0503_bigo.
                    F51 = Trim(HMid(LineRec, 780, 1750, False))
                    '-------------------------------------------------------------------------------------------------
                Case "085"
                    ' Compared with 089, the 085 layout reads F64 to F67 instead of skipping them,
                    ' and it has none of F76 to F91, which keep their zero defaults. It carries 16
                    ' fewer 10-char fields, so F51 starts 160 chars earlier, at 620 instead of
                    ' 780.
                    F1 = Trim(HMid(LineRec, 9, 8, False))
                    F2 = Trim(HMid(LineRec, 17, 7, False))
                    F3 = Trim(HMid(LineRec, 24, 3, False))
                    F4 = Trim(HMid(LineRec, 27, 10, False))
                    F5 = Trim(HMid(LineRec, 37, 6, False))
                    F6 = Trim(HMid(LineRec, 43, 5, False))
                    F7 = Trim(HMid(LineRec, 48, 20, False))
                    F8 = Trim(HMid(LineRec, 68, 13, False))
                    F9 = Trim(HMid(LineRec, 81, 20, False))

                    F10 = Trim(HMid(LineRec, 101, 8, False))
                    F11 = Trim(HMid(LineRec, 109, 2, False))
                    F12 = Trim(HMid(LineRec, 111, 1, False))
                    F13 = Trim(HMid(LineRec, 112, 1, False))
                    F14 = Trim(HMid(LineRec, 113, 20, False))
                    F52 = Trim(HMid(LineRec, 133, 1, False))
                    F53 = Trim(HMid(LineRec, 134, 4, False))
                    F15 = Trim(HMid(LineRec, 138, 1, False))
                    F16 = Trim(HMid(LineRec, 139, 8, False))
                    F17 = Trim(HMid(LineRec, 147, 4, False))

                    F18 = Trim(HMid(LineRec, 151, 6, False))
                    F19 = Trim(HMid(LineRec, 157, 10, False))
                    F20 = Trim(HMid(LineRec, 167, 10, False))
                    F21 = Trim(HMid(LineRec, 177, 10, False))
                    ' F70 and F71 appear only in layouts 085 and 089. In 085 F22 sits between
                    ' them, at 197.
                    F70 = Trim(HMid(LineRec, 187, 10, False))
                    F22 = Trim(HMid(LineRec, 197, 10, False))
                    F71 = Trim(HMid(LineRec, 207, 10, False))
                    F54 = Trim(HMid(LineRec, 217, 10, False))
                    F55 = Trim(HMid(LineRec, 227, 10, False))
                    F56 = Trim(HMid(LineRec, 237, 10, False))

                    F23 = Trim(HMid(LineRec, 247, 10, False))
                    F24 = Trim(HMid(LineRec, 257, 10, False))
                    F25 = Trim(HMid(LineRec, 267, 10, False))
                    F26 = Trim(HMid(LineRec, 277, 10, False))
                    F27 = Trim(HMid(LineRec, 287, 10, False))
                    F28 = Trim(HMid(LineRec, 297, 10, False))
                    F29 = Trim(HMid(LineRec, 307, 10, False))
                    F30 = Trim(HMid(LineRec, 317, 10, False))
                    F31 = Trim(HMid(LineRec, 327, 10, False))
                    ' F64 and F65 are read from the record here, at 337-356, right after F31.
                    F64 = Trim(HMid(LineRec, 337, 10, False))

                    F65 = Trim(HMid(LineRec, 347, 10, False))
                    F68 = Trim(HMid(LineRec, 357, 10, False))
                    F72 = Trim(HMid(LineRec, 367, 10, False))
                    F32 = Trim(HMid(LineRec, 377, 3, False))
                    F33 = Trim(HMid(LineRec, 380, 3, False))
                    F34 = Trim(HMid(LineRec, 383, 3, False))
                    F62 = Trim(HMid(LineRec, 386, 3, False))
                    F57 = Trim(HMid(LineRec, 389, 1, False))
                    F58 = Trim(HMid(LineRec, 390, 4, False))
                    F35 = Trim(HMid(LineRec, 394, 4, False))

                    ' F73 and F74 follow F36 and F37 respectively. Older layouts have neither.
                    F36 = Trim(HMid(LineRec, 398, 10, False))
                    F73 = Trim(HMid(LineRec, 408, 10, False))
                    F37 = Trim(HMid(LineRec, 418, 10, False))
                    F74 = Trim(HMid(LineRec, 428, 10, False))
                    F59 = Trim(HMid(LineRec, 438, 10, False))
                    F60 = Trim(HMid(LineRec, 448, 10, False))
                    F61 = Trim(HMid(LineRec, 458, 10, False))
                    F38 = Trim(HMid(LineRec, 468, 10, False))
                    F39 = Trim(HMid(LineRec, 478, 10, False))
                    F40 = Trim(HMid(LineRec, 488, 10, False))

                    F41 = Trim(HMid(LineRec, 498, 10, False))
                    F42 = Trim(HMid(LineRec, 508, 10, False))
                    F43 = Trim(HMid(LineRec, 518, 10, False))
                    F44 = Trim(HMid(LineRec, 528, 10, False))
                    F45 = Trim(HMid(LineRec, 538, 10, False))
                    F46 = Trim(HMid(LineRec, 548, 10, False))
                    F47 = Trim(HMid(LineRec, 558, 10, False))
                    ' F66, F67 and F69 are three consecutive 10-char amounts at 568-597. 085 reads
                    ' all three, 083 reads them at 518-547, 081/082 and 080 read only F66 and F67,
                    ' and the layouts older than 080 read none of them.
                    F66 = Trim(HMid(LineRec, 568, 10, False))
                    F67 = Trim(HMid(LineRec, 578, 10, False))
                    F69 = Trim(HMid(LineRec, 588, 10, False))

                    F75 = Trim(HMid(LineRec, 598, 10, False))
                    F48 = Trim(HMid(LineRec, 608, 3, False))
                    F49 = Trim(HMid(LineRec, 611, 3, False))
                    F50 = Trim(HMid(LineRec, 614, 3, False))
                    F63 = Trim(HMid(LineRec, 617, 3, False))

                    ' F51 starts at 620, which is 617 + 3, right after F63.
                    F51 = Trim(HMid(LineRec, 620, 1750, False))
                    '-------------------------------------------------------------------------------------------------
                Case "083"
                    ' The 083 layout has no F70 to F91 except F68 and F69. F68 follows F65 and F69
                    ' follows F67, and these two 10-char fields push F51 to 560, 20 chars later
                    ' than in 081/082.
                    F1 = Trim(HMid(LineRec, 9, 8, False))
                    F2 = Trim(HMid(LineRec, 17, 7, False))
                    F3 = Trim(HMid(LineRec, 24, 3, False))
                    F4 = Trim(HMid(LineRec, 27, 10, False))
                    F5 = Trim(HMid(LineRec, 37, 6, False))
                    F6 = Trim(HMid(LineRec, 43, 5, False))
                    F7 = Trim(HMid(LineRec, 48, 20, False))
                    F8 = Trim(HMid(LineRec, 68, 13, False))
                    F9 = Trim(HMid(LineRec, 81, 20, False))

                    F10 = Trim(HMid(LineRec, 101, 8, False))
                    F11 = Trim(HMid(LineRec, 109, 2, False))
                    F12 = Trim(HMid(LineRec, 111, 1, False))
                    F13 = Trim(HMid(LineRec, 112, 1, False))
                    F14 = Trim(HMid(LineRec, 113, 20, False))
                    F52 = Trim(HMid(LineRec, 133, 1, False))
                    F53 = Trim(HMid(LineRec, 134, 4, False))
                    F15 = Trim(HMid(LineRec, 138, 1, False))
                    F16 = Trim(HMid(LineRec, 139, 8, False))
                    F17 = Trim(HMid(LineRec, 147, 4, False))

                    F18 = Trim(HMid(LineRec, 151, 6, False))
                    F19 = Trim(HMid(LineRec, 157, 10, False))
                    F20 = Trim(HMid(LineRec, 167, 10, False))
                    F21 = Trim(HMid(LineRec, 177, 10, False))
                    ' Without F70 and F71, F22 follows F21 directly at 187 (177 + 10), and the
                    ' amounts after it move up accordingly.
                    F22 = Trim(HMid(LineRec, 187, 10, False))
                    F54 = Trim(HMid(LineRec, 197, 10, False))
                    F55 = Trim(HMid(LineRec, 207, 10, False))
                    F56 = Trim(HMid(LineRec, 217, 10, False))
                    F23 = Trim(HMid(LineRec, 227, 10, False))
                    F24 = Trim(HMid(LineRec, 237, 10, False))

                    F25 = Trim(HMid(LineRec, 247, 10, False))
                    F26 = Trim(HMid(LineRec, 257, 10, False))
                    F27 = Trim(HMid(LineRec, 267, 10, False))
                    F28 = Trim(HMid(LineRec, 277, 10, False))
                    F29 = Trim(HMid(LineRec, 287, 10, False))
                    F30 = Trim(HMid(LineRec, 297, 10, False))
                    F31 = Trim(HMid(LineRec, 307, 10, False))
                    F64 = Trim(HMid(LineRec, 317, 10, False))
                    F65 = Trim(HMid(LineRec, 327, 10, False))
                    ' F68 is 337-346, inserted after F65, so the 3-char group F32 to F62 starts at
                    ' 347 instead of 337 as in 081/082.
                    F68 = Trim(HMid(LineRec, 337, 10, False))

                    F32 = Trim(HMid(LineRec, 347, 3, False))
                    F33 = Trim(HMid(LineRec, 350, 3, False))
                    F34 = Trim(HMid(LineRec, 353, 3, False))
                    F62 = Trim(HMid(LineRec, 356, 3, False))
                    F57 = Trim(HMid(LineRec, 359, 1, False))
                    F58 = Trim(HMid(LineRec, 360, 4, False))
                    F35 = Trim(HMid(LineRec, 364, 4, False))
                    F36 = Trim(HMid(LineRec, 368, 10, False))
                    F37 = Trim(HMid(LineRec, 378, 10, False))
                    F59 = Trim(HMid(LineRec, 388, 10, False))

                    F60 = Trim(HMid(LineRec, 398, 10, False))
                    F61 = Trim(HMid(LineRec, 408, 10, False))
                    F38 = Trim(HMid(LineRec, 418, 10, False))
                    F39 = Trim(HMid(LineRec, 428, 10, False))
                    F40 = Trim(HMid(LineRec, 438, 10, False))
                    F41 = Trim(HMid(LineRec, 448, 10, False))
                    F42 = Trim(HMid(LineRec, 458, 10, False))
                    F43 = Trim(HMid(LineRec, 468, 10, False))
                    F44 = Trim(HMid(LineRec, 478, 10, False))
                    F45 = Trim(HMid(LineRec, 488, 10, False))

                    F46 = Trim(HMid(LineRec, 498, 10, False))
                    F47 = Trim(HMid(LineRec, 508, 10, False))
                    F66 = Trim(HMid(LineRec, 518, 10, False))
                    F67 = Trim(HMid(LineRec, 528, 10, False))
                    ' F69 is 538-547, inserted after F67. That moves F48 to 548, 20 chars after
                    ' its place in 081/082, since F68 earlier in this branch adds the other 10.
                    F69 = Trim(HMid(LineRec, 538, 10, False))
                    F48 = Trim(HMid(LineRec, 548, 3, False))
                    F49 = Trim(HMid(LineRec, 551, 3, False))
                    F50 = Trim(HMid(LineRec, 554, 3, False))
                    F63 = Trim(HMid(LineRec, 557, 3, False))

                    F51 = Trim(HMid(LineRec, 560, 1750, False))
                    '-------------------------------------------------------------------------------------------------
                Case "081", "082"
                    ' Codes 081 and 082 share one layout. It is 083 without F68 and F69: F64 and
                    ' F65 run straight into the 3-char group at 337, and F67 runs straight into
                    ' F48 at 528.
                    F1 = Trim(HMid(LineRec, 9, 8, False))
                    F2 = Trim(HMid(LineRec, 17, 7, False))
                    F3 = Trim(HMid(LineRec, 24, 3, False))
                    F4 = Trim(HMid(LineRec, 27, 10, False))
                    F5 = Trim(HMid(LineRec, 37, 6, False))
                    F6 = Trim(HMid(LineRec, 43, 5, False))
                    F7 = Trim(HMid(LineRec, 48, 20, False))
                    F8 = Trim(HMid(LineRec, 68, 13, False))
                    F9 = Trim(HMid(LineRec, 81, 20, False))

                    F10 = Trim(HMid(LineRec, 101, 8, False))
                    F11 = Trim(HMid(LineRec, 109, 2, False))
                    F12 = Trim(HMid(LineRec, 111, 1, False))
                    F13 = Trim(HMid(LineRec, 112, 1, False))
                    F14 = Trim(HMid(LineRec, 113, 20, False))
                    F52 = Trim(HMid(LineRec, 133, 1, False))
                    F53 = Trim(HMid(LineRec, 134, 4, False))
                    F15 = Trim(HMid(LineRec, 138, 1, False))
                    F16 = Trim(HMid(LineRec, 139, 8, False))
                    F17 = Trim(HMid(LineRec, 147, 4, False))

                    F18 = Trim(HMid(LineRec, 151, 6, False))
                    F19 = Trim(HMid(LineRec, 157, 10, False))
                    F20 = Trim(HMid(LineRec, 167, 10, False))
                    F21 = Trim(HMid(LineRec, 177, 10, False))
                    F22 = Trim(HMid(LineRec, 187, 10, False))
                    F54 = Trim(HMid(LineRec, 197, 10, False))
                    F55 = Trim(HMid(LineRec, 207, 10, False))
                    F56 = Trim(HMid(LineRec, 217, 10, False))
                    F23 = Trim(HMid(LineRec, 227, 10, False))
                    F24 = Trim(HMid(LineRec, 237, 10, False))

                    F25 = Trim(HMid(LineRec, 247, 10, False))
                    F26 = Trim(HMid(LineRec, 257, 10, False))
                    F27 = Trim(HMid(LineRec, 267, 10, False))
                    F28 = Trim(HMid(LineRec, 277, 10, False))
                    F29 = Trim(HMid(LineRec, 287, 10, False))
                    F30 = Trim(HMid(LineRec, 297, 10, False))
                    F31 = Trim(HMid(LineRec, 307, 10, False))
                    F64 = Trim(HMid(LineRec, 317, 10, False))
                    F65 = Trim(HMid(LineRec, 327, 10, False))
                    F32 = Trim(HMid(LineRec, 337, 3, False))

                    F33 = Trim(HMid(LineRec, 340, 3, False))
                    F34 = Trim(HMid(LineRec, 343, 3, False))
                    F62 = Trim(HMid(LineRec, 346, 3, False))
                    F57 = Trim(HMid(LineRec, 349, 1, False))
                    F58 = Trim(HMid(LineRec, 350, 4, False))
                    F35 = Trim(HMid(LineRec, 354, 4, False))
                    F36 = Trim(HMid(LineRec, 358, 10, False))
                    F37 = Trim(HMid(LineRec, 368, 10, False))
                    F59 = Trim(HMid(LineRec, 378, 10, False))
                    F60 = Trim(HMid(LineRec, 388, 10, False))

                    F61 = Trim(HMid(LineRec, 398, 10, False))
                    F38 = Trim(HMid(LineRec, 408, 10, False))
                    F39 = Trim(HMid(LineRec, 418, 10, False))
                    F40 = Trim(HMid(LineRec, 428, 10, False))
                    F41 = Trim(HMid(LineRec, 438, 10, False))
                    F42 = Trim(HMid(LineRec, 448, 10, False))
                    F43 = Trim(HMid(LineRec, 458, 10, False))
                    F44 = Trim(HMid(LineRec, 468, 10, False))
                    F45 = Trim(HMid(LineRec, 478, 10, False))
                    F46 = Trim(HMid(LineRec, 488, 10, False))

                    F47 = Trim(HMid(LineRec, 498, 10, False))
                    F66 = Trim(HMid(LineRec, 508, 10, False))
                    F67 = Trim(HMid(LineRec, 518, 10, False))
                    F48 = Trim(HMid(LineRec, 528, 3, False))
                    F49 = Trim(HMid(LineRec, 531, 3, False))
                    F50 = Trim(HMid(LineRec, 534, 3, False))
                    F63 = Trim(HMid(LineRec, 537, 3, False))

                    ' F51 starts at 540, which is 537 + 3.
                    F51 = Trim(HMid(LineRec, 540, 1750, False))
                    '-------------------------------------------------------------------------------------------------
                Case "080"
                    ' The 080 layout has exactly the same field order as 081/082. The only
                    ' difference is the width of F18, further down.
                    F1 = Trim(HMid(LineRec, 9, 8, False))
                    F2 = Trim(HMid(LineRec, 17, 7, False))
                    F3 = Trim(HMid(LineRec, 24, 3, False))
                    F4 = Trim(HMid(LineRec, 27, 10, False))
                    F5 = Trim(HMid(LineRec, 37, 6, False))
                    F6 = Trim(HMid(LineRec, 43, 5, False))
                    F7 = Trim(HMid(LineRec, 48, 20, False))
                    F8 = Trim(HMid(LineRec, 68, 13, False))
                    F9 = Trim(HMid(LineRec, 81, 20, False))

                    F10 = Trim(HMid(LineRec, 101, 8, False))
                    F11 = Trim(HMid(LineRec, 109, 2, False))
                    F12 = Trim(HMid(LineRec, 111, 1, False))
                    F13 = Trim(HMid(LineRec, 112, 1, False))
                    F14 = Trim(HMid(LineRec, 113, 20, False))
                    F52 = Trim(HMid(LineRec, 133, 1, False))
                    F53 = Trim(HMid(LineRec, 134, 4, False))
                    F15 = Trim(HMid(LineRec, 138, 1, False))
                    F16 = Trim(HMid(LineRec, 139, 8, False))
                    F17 = Trim(HMid(LineRec, 147, 4, False))

                    ' F18 is 5 chars (151-155), so F19 starts at 156. Every later start is one
                    ' less than in 081/082; for example F64 is at 316 instead of 317 and F51 at
                    ' 539 instead of 540.
                    F18 = Trim(HMid(LineRec, 151, 5, False))
                    F19 = Trim(HMid(LineRec, 156, 10, False))
                    F20 = Trim(HMid(LineRec, 166, 10, False))
                    F21 = Trim(HMid(LineRec, 176, 10, False))
                    F22 = Trim(HMid(LineRec, 186, 10, False))
                    F54 = Trim(HMid(LineRec, 196, 10, False))
                    F55 = Trim(HMid(LineRec, 206, 10, False))
                    F56 = Trim(HMid(LineRec, 216, 10, False))
                    F23 = Trim(HMid(LineRec, 226, 10, False))
                    F24 = Trim(HMid(LineRec, 236, 10, False))

                    F25 = Trim(HMid(LineRec, 246, 10, False))
                    F26 = Trim(HMid(LineRec, 256, 10, False))
                    F27 = Trim(HMid(LineRec, 266, 10, False))
                    F28 = Trim(HMid(LineRec, 276, 10, False))
                    F29 = Trim(HMid(LineRec, 286, 10, False))
                    F30 = Trim(HMid(LineRec, 296, 10, False))
                    F31 = Trim(HMid(LineRec, 306, 10, False))
                    F64 = Trim(HMid(LineRec, 316, 10, False))
                    F65 = Trim(HMid(LineRec, 326, 10, False))
                    F32 = Trim(HMid(LineRec, 336, 3, False))

                    F33 = Trim(HMid(LineRec, 339, 3, False))
                    F34 = Trim(HMid(LineRec, 342, 3, False))
                    F62 = Trim(HMid(LineRec, 345, 3, False))
                    F57 = Trim(HMid(LineRec, 348, 1, False))
                    F58 = Trim(HMid(LineRec, 349, 4, False))
                    F35 = Trim(HMid(LineRec, 353, 4, False))
                    F36 = Trim(HMid(LineRec, 357, 10, False))
                    F37 = Trim(HMid(LineRec, 367, 10, False))
                    F59 = Trim(HMid(LineRec, 377, 10, False))
                    F60 = Trim(HMid(LineRec, 387, 10, False))

                    F61 = Trim(HMid(LineRec, 397, 10, False))
                    F38 = Trim(HMid(LineRec, 407, 10, False))
                    F39 = Trim(HMid(LineRec, 417, 10, False))
                    F40 = Trim(HMid(LineRec, 427, 10, False))
                    F41 = Trim(HMid(LineRec, 437, 10, False))
                    F42 = Trim(HMid(LineRec, 447, 10, False))
                    F43 = Trim(HMid(LineRec, 457, 10, False))
                    F44 = Trim(HMid(LineRec, 467, 10, False))
                    F45 = Trim(HMid(LineRec, 477, 10, False))
                    F46 = Trim(HMid(LineRec, 487, 10, False))

                    F47 = Trim(HMid(LineRec, 497, 10, False))
                    F66 = Trim(HMid(LineRec, 507, 10, False))
                    F67 = Trim(HMid(LineRec, 517, 10, False))
                    F48 = Trim(HMid(LineRec, 527, 3, False))
                    F49 = Trim(HMid(LineRec, 530, 3, False))
                    F50 = Trim(HMid(LineRec, 533, 3, False))
                    F63 = Trim(HMid(LineRec, 536, 3, False))

                    F51 = Trim(HMid(LineRec, 539, 1750, False))
                    '-------------------------------------------------------------------------------------------------
                Case "068", "069"
                    ' Codes 068 and 069 have no F64 to F67. F32 therefore follows F31 directly at
                    ' 316 (306 + 10), and F48 follows F47 directly at 487 (477 + 10).
                    F1 = Trim(HMid(LineRec, 9, 8, False))
                    F2 = Trim(HMid(LineRec, 17, 7, False))
                    F3 = Trim(HMid(LineRec, 24, 3, False))
                    F4 = Trim(HMid(LineRec, 27, 10, False))
                    F5 = Trim(HMid(LineRec, 37, 6, False))
                    F6 = Trim(HMid(LineRec, 43, 5, False))
                    F7 = Trim(HMid(LineRec, 48, 20, False))
                    F8 = Trim(HMid(LineRec, 68, 13, False))
                    F9 = Trim(HMid(LineRec, 81, 20, False))

                    F10 = Trim(HMid(LineRec, 101, 8, False))
                    F11 = Trim(HMid(LineRec, 109, 2, False))
                    F12 = Trim(HMid(LineRec, 111, 1, False))
                    F13 = Trim(HMid(LineRec, 112, 1, False))
                    F14 = Trim(HMid(LineRec, 113, 20, False))
                    F52 = Trim(HMid(LineRec, 133, 1, False))
                    F53 = Trim(HMid(LineRec, 134, 4, False))
                    F15 = Trim(HMid(LineRec, 138, 1, False))
                    F16 = Trim(HMid(LineRec, 139, 8, False))
                    F17 = Trim(HMid(LineRec, 147, 4, False))

                    F18 = Trim(HMid(LineRec, 151, 5, False))
                    F19 = Trim(HMid(LineRec, 156, 10, False))
                    F20 = Trim(HMid(LineRec, 166, 10, False))
                    F21 = Trim(HMid(LineRec, 176, 10, False))
                    F22 = Trim(HMid(LineRec, 186, 10, False))
                    F54 = Trim(HMid(LineRec, 196, 10, False))
                    F55 = Trim(HMid(LineRec, 206, 10, False))
                    F56 = Trim(HMid(LineRec, 216, 10, False))
                    F23 = Trim(HMid(LineRec, 226, 10, False))
                    F24 = Trim(HMid(LineRec, 236, 10, False))

                    F25 = Trim(HMid(LineRec, 246, 10, False))
                    F26 = Trim(HMid(LineRec, 256, 10, False))
                    F27 = Trim(HMid(LineRec, 266, 10, False))
                    F28 = Trim(HMid(LineRec, 276, 10, False))
                    F29 = Trim(HMid(LineRec, 286, 10, False))
                    F30 = Trim(HMid(LineRec, 296, 10, False))
                    F31 = Trim(HMid(LineRec, 306, 10, False))
                    F32 = Trim(HMid(LineRec, 316, 3, False))
                    F33 = Trim(HMid(LineRec, 319, 3, False))
                    F34 = Trim(HMid(LineRec, 322, 3, False))

                    F62 = Trim(HMid(LineRec, 325, 3, False))
                    F57 = Trim(HMid(LineRec, 328, 1, False))
                    F58 = Trim(HMid(LineRec, 329, 4, False))
                    F35 = Trim(HMid(LineRec, 333, 4, False))
                    F36 = Trim(HMid(LineRec, 337, 10, False))
                    F37 = Trim(HMid(LineRec, 347, 10, False))
                    F59 = Trim(HMid(LineRec, 357, 10, False))
                    F60 = Trim(HMid(LineRec, 367, 10, False))
                    F61 = Trim(HMid(LineRec, 377, 10, False))
                    F38 = Trim(HMid(LineRec, 387, 10, False))

                    F39 = Trim(HMid(LineRec, 397, 10, False))
                    F40 = Trim(HMid(LineRec, 407, 10, False))
                    F41 = Trim(HMid(LineRec, 417, 10, False))
                    F42 = Trim(HMid(LineRec, 427, 10, False))
                    F43 = Trim(HMid(LineRec, 437, 10, False))
                    F44 = Trim(HMid(LineRec, 447, 10, False))
                    F45 = Trim(HMid(LineRec, 457, 10, False))
                    F46 = Trim(HMid(LineRec, 467, 10, False))
                    F47 = Trim(HMid(LineRec, 477, 10, False))
                    F48 = Trim(HMid(LineRec, 487, 3, False))

                    F49 = Trim(HMid(LineRec, 490, 3, False))
                    F50 = Trim(HMid(LineRec, 493, 3, False))
                    F63 = Trim(HMid(LineRec, 496, 3, False))

                    ' F51 starts at 499, which is 496 + 3.
                    F51 = Trim(HMid(LineRec, 499, 1750, False))
                    '-------------------------------------------------------------------------------------------------
                Case "065", "066", "067"

                    ' Codes 065 to 067 lack F62 and F63 compared with 068/069. F57 takes the place
                    ' at 325 that F62 held, and both fields keep their zero defaults.
                    F1 = Trim(HMid(LineRec, 9, 8, False))
                    F2 = Trim(HMid(LineRec, 17, 7, False))
                    F3 = Trim(HMid(LineRec, 24, 3, False))
                    F4 = Trim(HMid(LineRec, 27, 10, False))
                    F5 = Trim(HMid(LineRec, 37, 6, False))
                    F6 = Trim(HMid(LineRec, 43, 5, False))
                    F7 = Trim(HMid(LineRec, 48, 20, False))
                    F8 = Trim(HMid(LineRec, 68, 13, False))
                    F9 = Trim(HMid(LineRec, 81, 20, False))

                    F10 = Trim(HMid(LineRec, 101, 8, False))
                    F11 = Trim(HMid(LineRec, 109, 2, False))
                    F12 = Trim(HMid(LineRec, 111, 1, False))
                    F13 = Trim(HMid(LineRec, 112, 1, False))
                    F14 = Trim(HMid(LineRec, 113, 20, False))
                    F52 = Trim(HMid(LineRec, 133, 1, False))
                    F53 = Trim(HMid(LineRec, 134, 4, False))
                    F15 = Trim(HMid(LineRec, 138, 1, False))
                    F16 = Trim(HMid(LineRec, 139, 8, False))
                    F17 = Trim(HMid(LineRec, 147, 4, False))

                    F18 = Trim(HMid(LineRec, 151, 5, False))
                    F19 = Trim(HMid(LineRec, 156, 10, False))
                    F20 = Trim(HMid(LineRec, 166, 10, False))
                    F21 = Trim(HMid(LineRec, 176, 10, False))
                    F22 = Trim(HMid(LineRec, 186, 10, False))
                    F54 = Trim(HMid(LineRec, 196, 10, False))
                    F55 = Trim(HMid(LineRec, 206, 10, False))
                    F56 = Trim(HMid(LineRec, 216, 10, False))
                    F23 = Trim(HMid(LineRec, 226, 10, False))
                    F24 = Trim(HMid(LineRec, 236, 10, False))

                    F25 = Trim(HMid(LineRec, 246, 10, False))
                    F26 = Trim(HMid(LineRec, 256, 10, False))
                    F27 = Trim(HMid(LineRec, 266, 10, False))
                    F28 = Trim(HMid(LineRec, 276, 10, False))
                    F29 = Trim(HMid(LineRec, 286, 10, False))
                    F30 = Trim(HMid(LineRec, 296, 10, False))
                    F31 = Trim(HMid(LineRec, 306, 10, False))
                    F32 = Trim(HMid(LineRec, 316, 3, False))
                    F33 = Trim(HMid(LineRec, 319, 3, False))
                    F34 = Trim(HMid(LineRec, 322, 3, False))

                    F57 = Trim(HMid(LineRec, 325, 1, False))
                    F58 = Trim(HMid(LineRec, 326, 4, False))
                    F35 = Trim(HMid(LineRec, 330, 4, False))
                    F36 = Trim(HMid(LineRec, 334, 10, False))
                    F37 = Trim(HMid(LineRec, 344, 10, False))
                    F59 = Trim(HMid(LineRec, 354, 10, False))
                    F60 = Trim(HMid(LineRec, 364, 10, False))
                    F61 = Trim(HMid(LineRec, 374, 10, False))
                    F38 = Trim(HMid(LineRec, 384, 10, False))
                    F39 = Trim(HMid(LineRec, 394, 10, False))

                    F40 = Trim(HMid(LineRec, 404, 10, False))
                    F41 = Trim(HMid(LineRec, 414, 10, False))
                    F42 = Trim(HMid(LineRec, 424, 10, False))
                    F43 = Trim(HMid(LineRec, 434, 10, False))
                    F44 = Trim(HMid(LineRec, 444, 10, False))
                    F45 = Trim(HMid(LineRec, 454, 10, False))
                    F46 = Trim(HMid(LineRec, 464, 10, False))
                    F47 = Trim(HMid(LineRec, 474, 10, False))

                    F48 = Trim(HMid(LineRec, 484, 3, False))
                    F49 = Trim(HMid(LineRec, 487, 3, False))
                    F50 = Trim(HMid(LineRec, 490, 3, False))

                    ' F51 starts at 493 (490 + 3). With no F63 in this layout, it follows F50
                    ' directly.
                    F51 = Trim(HMid(LineRec, 493, 1750, False))
                    '-------------------------------------------------------------------------------------------------
                Case "063", "064"

                    ' Codes 063 and 064 lack F52 to F63 and F64 to F91. All of those keep the
                    ' reset defaults: empty text for F52, F53, F57 and F58, and "0" otherwise.
                    ' Without F52 and F53, F15 moves up to 133.
                    F1 = Trim(HMid(LineRec, 9, 8, False))
                    F2 = Trim(HMid(LineRec, 17, 7, False))
                    F3 = Trim(HMid(LineRec, 24, 3, False))
                    F4 = Trim(HMid(LineRec, 27, 10, False))
                    F5 = Trim(HMid(LineRec, 37, 6, False))
                    F6 = Trim(HMid(LineRec, 43, 5, False))
                    F7 = Trim(HMid(LineRec, 48, 20, False))
                    F8 = Trim(HMid(LineRec, 68, 13, False))
                    F9 = Trim(HMid(LineRec, 81, 20, False))

                    F10 = Trim(HMid(LineRec, 101, 8, False))
                    F11 = Trim(HMid(LineRec, 109, 2, False))
                    F12 = Trim(HMid(LineRec, 111, 1, False))
                    F13 = Trim(HMid(LineRec, 112, 1, False))
                    F14 = Trim(HMid(LineRec, 113, 20, False))
                    F15 = Trim(HMid(LineRec, 133, 1, False))
                    F16 = Trim(HMid(LineRec, 134, 8, False))
                    F17 = Trim(HMid(LineRec, 142, 4, False))
                    ' F18 is 146-150 and F19 starts at 151, five chars earlier than in the 065-080
                    ' layouts because the 5-char F52/F53 pair is missing.
                    F18 = Trim(HMid(LineRec, 146, 5, False))
                    F19 = Trim(HMid(LineRec, 151, 10, False))

                    F20 = Trim(HMid(LineRec, 161, 10, False))
                    F21 = Trim(HMid(LineRec, 171, 10, False))
                    F22 = Trim(HMid(LineRec, 181, 10, False))
                    F23 = Trim(HMid(LineRec, 191, 10, False))
                    F24 = Trim(HMid(LineRec, 201, 10, False))
                    F25 = Trim(HMid(LineRec, 211, 10, False))
                    F26 = Trim(HMid(LineRec, 221, 10, False))
                    F27 = Trim(HMid(LineRec, 231, 10, False))
                    F28 = Trim(HMid(LineRec, 241, 10, False))
                    F29 = Trim(HMid(LineRec, 251, 10, False))

                    F30 = Trim(HMid(LineRec, 261, 10, False))
                    F31 = Trim(HMid(LineRec, 271, 10, False))
                    F32 = Trim(HMid(LineRec, 281, 3, False))
                    F33 = Trim(HMid(LineRec, 284, 3, False))
                    F34 = Trim(HMid(LineRec, 287, 3, False))
                    F35 = Trim(HMid(LineRec, 290, 4, False))
                    F36 = Trim(HMid(LineRec, 294, 10, False))
                    F37 = Trim(HMid(LineRec, 304, 10, False))
                    F38 = Trim(HMid(LineRec, 314, 10, False))
                    F39 = Trim(HMid(LineRec, 324, 10, False))

                    F40 = Trim(HMid(LineRec, 334, 10, False))
                    F41 = Trim(HMid(LineRec, 344, 10, False))
                    F42 = Trim(HMid(LineRec, 354, 10, False))
                    F43 = Trim(HMid(LineRec, 364, 10, False))
                    F44 = Trim(HMid(LineRec, 374, 10, False))
                    F45 = Trim(HMid(LineRec, 384, 10, False))
                    F46 = Trim(HMid(LineRec, 394, 10, False))
                    F47 = Trim(HMid(LineRec, 404, 10, False))
                    F48 = Trim(HMid(LineRec, 414, 3, False))
                    F49 = Trim(HMid(LineRec, 417, 3, False))

                    F50 = Trim(HMid(LineRec, 420, 3, False))

                    ' F51 starts at 423, which is 420 + 3.
                    F51 = Trim(HMid(LineRec, 423, 1750, False))

            End Select
            ' Each field that goes through NumSql is replaced by "0" when IsNumeric rejects it.
            ' This covers an empty value from blank padding, or text where an amount was expected;
            ' for example "" becomes "0". F35 is not checked because it is written as quoted text.
            If IsNumeric(F19) = False Then F19 = 0
            If IsNumeric(F20) = False Then F20 = 0
            If IsNumeric(F21) = False Then F21 = 0
            If IsNumeric(F22) = False Then F22 = 0
            If IsNumeric(F23) = False Then F23 = 0

            If IsNumeric(F24) = False Then F24 = 0
            If IsNumeric(F25) = False Then F25 = 0
            If IsNumeric(F26) = False Then F26 = 0
            If IsNumeric(F27) = False Then F27 = 0
            If IsNumeric(F28) = False Then F28 = 0

            If IsNumeric(F29) = False Then F29 = 0
            If IsNumeric(F30) = False Then F30 = 0
            If IsNumeric(F31) = False Then F31 = 0
            If IsNumeric(F32) = False Then F32 = 0
            If IsNumeric(F33) = False Then F33 = 0

            If IsNumeric(F34) = False Then F34 = 0
            ' F62 belongs to the 3-char amount group (F32, F33, F34, F62). The order of these
            ' checks does not matter, since each one touches only its own field.
            If IsNumeric(F62) = False Then F62 = 0
            If IsNumeric(F36) = False Then F36 = 0
            If IsNumeric(F37) = False Then F37 = 0
            If IsNumeric(F38) = False Then F38 = 0

            If IsNumeric(F39) = False Then F39 = 0
            If IsNumeric(F40) = False Then F40 = 0
            If IsNumeric(F41) = False Then F41 = 0
            If IsNumeric(F42) = False Then F42 = 0
            If IsNumeric(F43) = False Then F43 = 0

            If IsNumeric(F44) = False Then F44 = 0
            If IsNumeric(F45) = False Then F45 = 0
            If IsNumeric(F46) = False Then F46 = 0
            If IsNumeric(F47) = False Then F47 = 0
            If IsNumeric(F48) = False Then F48 = 0

            If IsNumeric(F49) = False Then F49 = 0
            If IsNumeric(F50) = False Then F50 = 0
            If IsNumeric(F54) = False Then F54 = 0
            If IsNumeric(F55) = False Then F55 = 0
            If IsNumeric(F56) = False Then F56 = 0

            If IsNumeric(F59) = False Then F59 = 0
            If IsNumeric(F60) = False Then F60 = 0
            If IsNumeric(F61) = False Then F61 = 0
            If IsNumeric(F63) = False Then F63 = 0
            If IsNumeric(F64) = False Then F64 = 0

            If IsNumeric(F65) = False Then F65 = 0
            If IsNumeric(F66) = False Then F66 = 0
            If IsNumeric(F67) = False Then F67 = 0
            If IsNumeric(F68) = False Then F68 = 0
            If IsNumeric(F69) = False Then F69 = 0

            If IsNumeric(F70) = False Then F70 = 0
            If IsNumeric(F71) = False Then F71 = 0
            If IsNumeric(F72) = False Then F72 = 0
            If IsNumeric(F73) = False Then F73 = 0
            If IsNumeric(F74) = False Then F74 = 0

            If IsNumeric(F75) = False Then F75 = 0
            If IsNumeric(F76) = False Then F76 = 0
            If IsNumeric(F77) = False Then F77 = 0
            If IsNumeric(F78) = False Then F78 = 0
            If IsNumeric(F79) = False Then F79 = 0

            If IsNumeric(F80) = False Then F80 = 0
            If IsNumeric(F81) = False Then F81 = 0
            If IsNumeric(F82) = False Then F82 = 0
            If IsNumeric(F83) = False Then F83 = 0
            If IsNumeric(F84) = False Then F84 = 0

            If IsNumeric(F85) = False Then F85 = 0
            If IsNumeric(F86) = False Then F86 = 0
            If IsNumeric(F87) = False Then F87 = 0
            If IsNumeric(F88) = False Then F88 = 0
            If IsNumeric(F89) = False Then F89 = 0

            If IsNumeric(F90) = False Then F90 = 0
            If IsNumeric(F91) = False Then F91 = 0

            ' GetStr(..., 0) is applied to every field that is placed between quotes in the
            ' statement: F0 to F7, F9 to F18, F35, F51, F52, F53, F57 and F58. F8 is left out
            ' because it goes through Encryptsql instead. This step must run before SQL is built,
            ' because the quoted literals take these results.
            F0 = GetStr(F0, 0)
            F1 = GetStr(F1, 0)
            F2 = GetStr(F2, 0)
            F3 = GetStr(F3, 0)
            F4 = GetStr(F4, 0)
            F5 = GetStr(F5, 0)
            F6 = GetStr(F6, 0)
            F7 = GetStr(F7, 0)
            F9 = GetStr(F9, 0)
            F10 = GetStr(F10, 0)
            F11 = GetStr(F11, 0)
            F12 = GetStr(F12, 0)
            F13 = GetStr(F13, 0)
            F14 = GetStr(F14, 0)
            F15 = GetStr(F15, 0)
            F16 = GetStr(F16, 0)
            F17 = GetStr(F17, 0)
            F18 = GetStr(F18, 0)
            F35 = GetStr(F35, 0)
            F52 = GetStr(F52, 0)
            F53 = GetStr(F53, 0)
            F57 = GetStr(F57, 0)
            F58 = GetStr(F58, 0)
            F51 = GetStr(F51, 0)
            ' REPLACE INTO is MySQL syntax. If the new row collides with an existing row on a
            ' primary or unique key, the old row is deleted and the new one inserted; otherwise it
            ' is a plain insert. Saving the same record twice therefore leaves one row rather than
            ' failing.
            SQL = " REPLACE INTO f0503 "
            ' The 93 columns here pair up with the VALUES list by position: F0 to F91 in order,
            ' then WSREC.Setup237 for f0503_enctype. Adding, removing or reordering a column means
            ' changing both lists in step, or values shift into the wrong columns.
            SQL = SQL & " ( f0503_jchasu, f0503_tymd, f0503_jupsuno, f0503_chilyun, f0503_yeonno, f0503_jilyun, f0503_milyun, f0503_suname, f0503_jumin, f0503_piboname, f0503_saupkiho, f0503_hyungtae,"
            SQL = SQL & " f0503_jongbl , f0503_gubun, f0503_sisulkiho, f0503_jy, f0503_gaesiil, f0503_sspecailcode, f0503_skcode, f0503_jokumak1, f0503_jokumak2, f0503_swhankumak, f0503_saddkumak, "
            SQL = SQL & " f0503_schongkumak, f0503_sbonkumak, f0503_sdaebulkumak, f0503_sjangkumak, f0503_schungkumak, f0503_schong, f0503_sbchung, f0503_ssimsakumak, f0503_ssutakkumak, f0503_silsu, "
            SQL = SQL & " f0503_skigan, f0503_scherhaesu, f0503_jspecailcode, f0503_jwhankumak, f0503_jaddkumak, f0503_jchongkumak, f0503_jbonkumak, f0503_jdaebulkumak, f0503_jjangkumak, "
            SQL = SQL & " f0503_jchungkumak, f0503_jchong, f0503_jbchung, f0503_jungsankumak, f0503_jsutakkumak, f0503_jungsanchaek, f0503_jilsu, f0503_jkigan, f0503_jcherhaesu, f0503_bigo, "
            SQL = SQL & " f0503_sgongsang, f0503_sbongubun, f0503_sctkumak, f0503_sachong, f0503_sbchong, f0503_jgongsang, f0503_jbongubun, f0503_jctkumak, f0503_jachong, f0503_jbchong, f0503_sjohaesu, "
            SQL = SQL & " f0503_jjohaesu, f0503_sdrugmargin, f0503_sschong, f0503_jdrugmargin, f0503_jschong, f0503_sachongkumak, f0503_jachongkumak, f0503_sbhbonminus, f0503_sbhbonadd, f0503_sbhbonkumak, "
            SQL = SQL & " f0503_jbhbonminus, f0503_jbhbonadd, f0503_jbhbonkumak, f0503_spbonminus, f0503_spbonadd, f0503_spchongkumak, f0503_spbonkumak, f0503_spchungkumak, f0503_spbchungkumak, "
            SQL = SQL & " f0503_jpbonminus, f0503_jpbonadd, f0503_jpchongkumak, f0503_jpbonkumak, f0503_jpchungkumak, f0503_jpbchungkumak, f0503_ssbonminus, f0503_ssbonadd, f0503_jsbonminus, "
            SQL = SQL & " f0503_jsbonadd, f0503_enctype ) "
            SQL = SQL & " VALUES ( "
            ' F8 is not wrapped in quotes here. Whatever Encryptsql returns is pasted verbatim as
            ' the f0503_jumin value, so it must already be a complete SQL expression.
            SQL = SQL & " '" & F0 & "', '" & F1 & "', '" & F2 & "', '" & F3 & "', '" & F4 & "', '" & F5 & "', '" & F6 & "', '" & F7 & "', " & Encryptsql(F8) & ", "
            SQL = SQL & " '" & F9 & "', '" & F10 & "', '" & F11 & "', '" & F12 & "', '" & F13 & "', '" & F14 & "', '" & F15 & "', '" & F16 & "', "
            ' F17 and F18 are quoted text columns. F19 onward are amounts formatted by NumSql, so
            ' they appear without quotes.
            SQL = SQL & " '" & F17 & "', '" & F18 & "', " & NumSql(F19) & ", " & NumSql(F20) & ", " & NumSql(F21) & ", " & NumSql(F22) & ", " & NumSql(F23) & ", " & NumSql(F24) & ", "
            SQL = SQL & " " & NumSql(F25) & ", " & NumSql(F26) & ", " & NumSql(F27) & ", " & NumSql(F28) & ", " & NumSql(F29) & ", " & NumSql(F30) & ", " & NumSql(F31) & ", " & NumSql(F32) & ", "
            ' F35 is the one quoted text value among the amount columns, which matches its
            ' exclusion from the IsNumeric checks.
            SQL = SQL & " " & NumSql(F33) & ", " & NumSql(F34) & ", '" & F35 & "', " & NumSql(F36) & ", " & NumSql(F37) & ", " & NumSql(F38) & ", " & NumSql(F39) & ", " & NumSql(F40) & ", "
            SQL = SQL & " " & NumSql(F41) & ", " & NumSql(F42) & ", " & NumSql(F43) & ", " & NumSql(F44) & ", " & NumSql(F45) & ", " & NumSql(F46) & ", " & NumSql(F47) & ", " & NumSql(F48) & ", "
            ' F51, the 1750-char block, goes into f0503_bigo as quoted text. F52 and F53 follow,
            ' also quoted, before the next three amounts F54 to F56.
            SQL = SQL & " " & NumSql(F49) & ", " & NumSql(F50) & ", '" & F51 & "', '" & F52 & "', '" & F53 & "', " & NumSql(F54) & ", " & NumSql(F55) & ", " & NumSql(F56) & ", "
            ' F57 and F58 are quoted text. Everything from F59 to F91 is an amount formatted by
            ' NumSql.
            SQL = SQL & " '" & F57 & "', '" & F58 & "', " & NumSql(F59) & ", " & NumSql(F60) & ", " & NumSql(F61) & ", " & NumSql(F62) & ", " & NumSql(F63) & ", " & NumSql(F64) & ", "
            SQL = SQL & " " & NumSql(F65) & ", " & NumSql(F66) & ", " & NumSql(F67) & ", " & NumSql(F68) & ", " & NumSql(F69) & ", " & NumSql(F70) & ", " & NumSql(F71) & ", " & NumSql(F72) & ", "
            SQL = SQL & " " & NumSql(F73) & ", " & NumSql(F74) & ", " & NumSql(F75) & ", " & NumSql(F76) & ", " & NumSql(F77) & ", " & NumSql(F78) & ", " & NumSql(F79) & ", " & NumSql(F80) & ", "
            SQL = SQL & " " & NumSql(F81) & ", " & NumSql(F82) & ", " & NumSql(F83) & ", " & NumSql(F84) & ", " & NumSql(F85) & ", " & NumSql(F86) & ", " & NumSql(F87) & ", " & NumSql(F88) & ", "
            ' The final value is WSREC.Setup237, quoted into f0503_enctype, and the closing
            ' parenthesis ends the VALUES list.
            SQL = SQL & " " & NumSql(F89) & ", " & NumSql(F90) & ", " & NumSql(F91) & ", '" & WSREC.Setup237 & "'  ) "

            ' The statement runs once per saved record against myCon, with WSREC.DBDir passed
            ' alongside. It is reached only when the layout code is not blank.
            My_EXECUTE(myCon, SQL, WSREC.DBDir)
        End If
    End Sub

    ''' <summary>
    ''' Turns an amount held as text into a number literal for the SQL statement. It parses with the
    ''' current culture and NumberStyles.Any, so leading or trailing signs, group separators,
    ''' currency symbols and parentheses are accepted. It always writes the result in invariant
    ''' form. Empty, unparseable or out-of-range input gives "0".
    ''' </summary>
    Private Function NumSql(ByVal s As String) As String
        Dim d As Decimal
        ' For example, under a culture that uses "," for decimals, "1234,5" parses to 1234.5.
        ' Under en-US, "(1,200)" parses to -1200 because NumberStyles.Any allows parentheses and
        ' thousands separators.
        If Decimal.TryParse(s, System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.CurrentCulture, d) Then
            ' Invariant formatting always uses "." for decimals and adds no group separators, so
            ' 1234.5 is written as 1234.5 and never as "1.234,5". Decimal keeps the scale it was
            ' parsed with, so "12.50" stays 12.50.
            Return d.ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If
        ' Failed parses, including an empty string and values beyond Decimal's range, all become
        ' "0". This matches the zero that the IsNumeric checks in F0503Save already put in place
        ' of non-numeric fields.
        Return "0"
    End Function

End Class
