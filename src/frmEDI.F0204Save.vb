' Parses one fixed-width text record into the 56 columns of one f0204 row and writes it to the
' database. The record's first two fields go to F020VersionCheck, whose trimmed result picks the
' column layout; a blank result drops the record. Each layout reads the same set of fields from
' different start positions, because later layouts insert fields that push others to the right,
' and fields a layout lacks keep a preset zero. After parsing, every value that is written
' unquoted is forced to numeric text, the text values are escaped, and one REPLACE INTO statement
' is built and passed to My_EXECUTE with the form's myCon and WSREC.DBDir.
Imports cspModCommon.modCommon

Partial Public Class frmEDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects LineRec to hold one record whose positions count from 1: the first field is the
    ''' leading 8 characters and the next starts at 9. Nothing is returned. The only effect is the
    ''' database write at the end, and nothing happens at all when the version check comes back
    ''' blank.
    ''' </summary>
    Private Sub F0204Save(LineRec As String)

        ' These first two fields are read before any layout is known because they are the inputs
        ' to F020VersionCheck. Every layout below also reads FdKihoMaster from the same 9-15 span,
        ' so the branch reads do not change its value.
        Dim FdSchBunho As String = Trim(HLeft(LineRec, 8, False))
        Dim FdKihoMaster As String = Trim(HMid(LineRec, 9, 7, False))
        ' Each Fd variable holds trimmed text cut from LineRec and stays a string throughout.
        ' Every one except the five quoted text values is pasted into the SQL without quotes, so
        ' it must end up as text that IsNumeric accepts.
        Dim FdSangyongNo As String
        Dim FdMcNum As String
        Dim FdCnum As String
        Dim FdCheokiNo As String
        Dim FdGunsuJogaeSoGae As String
        Dim FdChongSoGae As String
        Dim FdBonSoGae As String
        Dim FdSangKummak As String
        Dim FdChungSoGae As String
        Dim FdSChungBchongKumak As String
        Dim FdSGunsuSoGae As String
        Dim FdSChongSoGae As String
        Dim FdSBonSoGae As String
        Dim FdSSangKumak As String
        Dim FdSBoSoGae As String
        Dim FdSBonHwanSoGae As String
        Dim FdSBonAddSoGae As String
        Dim FdSSutakSoGae As String
        Dim FdSSimsaSoGae As String
        Dim FdJGunsu As String
        Dim FdJChongSoGae As String
        Dim FdGGunsu As String
        Dim FdGJoSoGae As String
        Dim FdCChong As String
        Dim FdCBChung As String
        Dim FdCCBChung As String
        Dim FdSChong As String
        Dim FdSBChung As String
        Dim FdSSBChung As String
        Dim FdCJiwon As String
        Dim FdSJiwon As String
        Dim FdCJangSoGae As String
        Dim FdSJangSoGae As String
        Dim FdCDrugMargin As String
        Dim FdCSChong As String
        Dim FdSDrugMargin As String
        Dim FdSSChong As String
        Dim FdJDrugMargin As String
        Dim FdCAChongKumak As String
        Dim FdSAChongKumak As String
        Dim FdSBHBonMinus As String
        Dim FdSBHBonAdd As String
        Dim FdCBHBonKumak As String
        Dim FdSBHBonKumak As String
        Dim FdPBonMinus As String
        Dim FdPBonAdd As String
        Dim FdCPChongKumak As String
        Dim FdCPBonKumak As String
        Dim FdCPChungKumak As String
        Dim FdCPBChungKumak As String
        Dim FdSPChongKumak As String
        Dim FdSPBonKumak As String
        Dim FdSPChungKumak As String
        Dim FdSPBChungKumak As String
        Dim FdSBonMinus As String
        Dim FdSBonAdd As String

        ' Accumulates the text of the SQL statement that is sent to My_EXECUTE at the end.
        Dim DbFileName As String

        ' The version is used as text and not as a number. After trimming it is matched against
        ' string literals in the Select Case below.
        Dim FdVerSion As String = F020VersionCheck(FdSchBunho, FdKihoMaster)

        ' A blank version means no layout applies. The sub returns before reading anything else,
        ' and no row is written for this record.
        If Trim(FdVerSion) = "" Then
            Exit Sub
        End If

        ' A field is preset to "0" here exactly when at least one layout never assigns it, so its
        ' SQL column still gets a number. For example, version "062" assigns neither FdCJiwon nor
        ' FdCDrugMargin, so both reach the insert as 0. The fields left unset here are assigned by
        ' every layout, FdCnum in Case Else included.
        FdSangKummak = CStr(0)
        FdSSangKumak = CStr(0)
        FdCChong = CStr(0)
        FdCBChung = CStr(0)
        FdCCBChung = CStr(0)
        FdSChong = CStr(0)
        FdSBChung = CStr(0)
        FdSSBChung = CStr(0)
        FdCJiwon = CStr(0)
        FdSJiwon = CStr(0)
        FdCJangSoGae = CStr(0)
        FdSJangSoGae = CStr(0)
        FdCDrugMargin = CStr(0)
        FdCSChong = CStr(0)
        FdSDrugMargin = CStr(0)
        FdSSChong = CStr(0)
        FdJDrugMargin = CStr(0)
        FdCAChongKumak = CStr(0)
        FdSAChongKumak = CStr(0)
        FdSBHBonMinus = CStr(0)
        FdSBHBonAdd = CStr(0)
        FdCBHBonKumak = CStr(0)
        FdSBHBonKumak = CStr(0)
        FdPBonMinus = CStr(0)
        FdPBonAdd = CStr(0)
        FdCPChongKumak = CStr(0)
        FdCPBonKumak = CStr(0)
        FdCPChungKumak = CStr(0)
        FdCPBChungKumak = CStr(0)
        FdSPChongKumak = CStr(0)
        FdSPBonKumak = CStr(0)
        FdSPChungKumak = CStr(0)
        FdSPBChungKumak = CStr(0)
        FdSBonMinus = CStr(0)
        FdSBonAdd = CStr(0)

        ' The comparison is on strings, character by character, so "090" and "100" both satisfy >=
        ' "088" ("9" > "8" and "1" > "0"). Because that test comes first, no later case ever sees
        ' "088" or above. Any version that no case names, such as "084", "086" or "070", falls to
        ' Case Else.
        Select Case Trim(FdVerSion)
            ' Newest layout. Compared with "087", 24 more characters come before FdCChong, moving
            ' it from 221 to 245 and FdSChungBchongKumak from 365 to 389. FdSBonMinus at 516 and
            ' FdSBonAdd at 564 each push later fields 12 further, so FdSSutakSoGae moves from 528
            ' to 576 and FdJGunsu from 697 to 745.
            Case Is >= "088"
                ' Positions that no line names, such as 89-100 and 125-244 in this layout, are
                ' skipped and never stored.
                FdKihoMaster = Trim(HMid(LineRec, 9, 7, False))
                FdSangyongNo = Trim(HMid(LineRec, 16, 5, False))
                FdMcNum = Trim(HMid(LineRec, 21, 3, False))
                FdCnum = Trim(HMid(LineRec, 24, 10, False))
                FdCheokiNo = Trim(HMid(LineRec, 34, 1, False))
                FdGunsuJogaeSoGae = Trim(HMid(LineRec, 35, 6, False))
                FdChongSoGae = Trim(HMid(LineRec, 41, 12, False))
                FdBonSoGae = Trim(HMid(LineRec, 53, 12, False))
                FdSangKummak = Trim(HMid(LineRec, 65, 12, False))
                FdChungSoGae = Trim(HMid(LineRec, 77, 12, False))
                FdCJangSoGae = Trim(HMid(LineRec, 101, 12, False))
                FdCJiwon = Trim(HMid(LineRec, 113, 12, False))
                ' The FdC amounts sit in back-to-back 12-character slots (245, 257, 269, 281,
                ' 293). Then 305-316 is skipped before FdCAChongKumak at 317, and the same skipped
                ' 12 follows FdCSChong in every layout that reads FdCAChongKumak.
                FdCChong = Trim(HMid(LineRec, 245, 12, False))
                FdCBChung = Trim(HMid(LineRec, 257, 12, False))
                FdCCBChung = Trim(HMid(LineRec, 269, 12, False))
                FdCDrugMargin = Trim(HMid(LineRec, 281, 12, False))
                FdCSChong = Trim(HMid(LineRec, 293, 12, False))
                FdCAChongKumak = Trim(HMid(LineRec, 317, 12, False))
                FdCBHBonKumak = Trim(HMid(LineRec, 329, 12, False))
                FdCPChongKumak = Trim(HMid(LineRec, 341, 12, False))
                FdCPBonKumak = Trim(HMid(LineRec, 353, 12, False))
                FdCPChungKumak = Trim(HMid(LineRec, 365, 12, False))
                FdCPBChungKumak = Trim(HMid(LineRec, 377, 12, False))

                ' A 1-character field. The first 6-character field of the second block starts
                ' right after it, so FdSGunsuSoGae is always one position later than this field in
                ' every layout.
                FdSChungBchongKumak = Trim(HMid(LineRec, 389, 1, False))
                FdSGunsuSoGae = Trim(HMid(LineRec, 390, 6, False))
                FdSChongSoGae = Trim(HMid(LineRec, 396, 12, False))
                FdSBonSoGae = Trim(HMid(LineRec, 408, 12, False))
                ' The 12 characters after FdSSangKumak (432-443 here) are skipped before
                ' FdSBoSoGae. Every layout that reads FdSSangKumak leaves the same gap.
                FdSSangKumak = Trim(HMid(LineRec, 420, 12, False))
                FdSBoSoGae = Trim(HMid(LineRec, 444, 12, False))
                FdSJangSoGae = Trim(HMid(LineRec, 456, 12, False))
                FdSJiwon = Trim(HMid(LineRec, 468, 12, False))
                FdSBonHwanSoGae = Trim(HMid(LineRec, 480, 12, False))
                FdSBHBonMinus = Trim(HMid(LineRec, 492, 12, False))
                FdPBonMinus = Trim(HMid(LineRec, 504, 12, False))
                FdSBonMinus = Trim(HMid(LineRec, 516, 12, False))
                FdSBonAddSoGae = Trim(HMid(LineRec, 528, 12, False))
                FdSBHBonAdd = Trim(HMid(LineRec, 540, 12, False))
                FdPBonAdd = Trim(HMid(LineRec, 552, 12, False))
                FdSBonAdd = Trim(HMid(LineRec, 564, 12, False))
                FdSSutakSoGae = Trim(HMid(LineRec, 576, 12, False))
                FdSSimsaSoGae = Trim(HMid(LineRec, 588, 12, False))
                FdSChong = Trim(HMid(LineRec, 600, 12, False))
                FdSBChung = Trim(HMid(LineRec, 612, 12, False))
                FdSSBChung = Trim(HMid(LineRec, 624, 12, False))
                FdSDrugMargin = Trim(HMid(LineRec, 636, 12, False))
                FdSSChong = Trim(HMid(LineRec, 648, 12, False))
                FdJDrugMargin = Trim(HMid(LineRec, 660, 12, False))
                FdSAChongKumak = Trim(HMid(LineRec, 672, 12, False))
                FdSBHBonKumak = Trim(HMid(LineRec, 684, 12, False))
                FdSPChongKumak = Trim(HMid(LineRec, 696, 12, False))
                FdSPBonKumak = Trim(HMid(LineRec, 708, 12, False))
                FdSPChungKumak = Trim(HMid(LineRec, 720, 12, False))
                FdSPBChungKumak = Trim(HMid(LineRec, 732, 12, False))
                ' The single character between FdSPBChungKumak (ending at 743) and FdJGunsu is
                ' skipped. Every layout leaves one such unread position just before FdJGunsu, for
                ' example 696 in "087" and 230 in Case Else.
                FdJGunsu = Trim(HMid(LineRec, 745, 6, False))
                FdJChongSoGae = Trim(HMid(LineRec, 751, 12, False))
                ' In every layout FdGGunsu starts 25 after FdJChongSoGae and FdGJoSoGae starts 18
                ' after FdGGunsu. This leaves 13 and then 12 unread characters: here 763-775 and
                ' 782-793.
                FdGGunsu = Trim(HMid(LineRec, 776, 6, False))
                FdGJoSoGae = Trim(HMid(LineRec, 794, 12, False))

            ' Compared with "085", FdCChong moves from 197 to 221, and the four FdCP fields sit
            ' between FdCBHBonKumak and FdSChungBchongKumak, which moves from 293 to 365.
            ' FdPBonMinus, FdPBonAdd and the four FdSP fields are also read here but not in "085".
            Case Is = "087"
                FdKihoMaster = Trim(HMid(LineRec, 9, 7, False))
                FdSangyongNo = Trim(HMid(LineRec, 16, 5, False))
                FdMcNum = Trim(HMid(LineRec, 21, 3, False))
                FdCnum = Trim(HMid(LineRec, 24, 10, False))
                FdCheokiNo = Trim(HMid(LineRec, 34, 1, False))
                FdGunsuJogaeSoGae = Trim(HMid(LineRec, 35, 6, False))
                FdChongSoGae = Trim(HMid(LineRec, 41, 12, False))
                FdBonSoGae = Trim(HMid(LineRec, 53, 12, False))
                FdSangKummak = Trim(HMid(LineRec, 65, 12, False))
                FdChungSoGae = Trim(HMid(LineRec, 77, 12, False))
                FdCJangSoGae = Trim(HMid(LineRec, 101, 12, False))
                FdCJiwon = Trim(HMid(LineRec, 113, 12, False))
                FdCChong = Trim(HMid(LineRec, 221, 12, False))
                FdCBChung = Trim(HMid(LineRec, 233, 12, False))
                FdCCBChung = Trim(HMid(LineRec, 245, 12, False))
                FdCDrugMargin = Trim(HMid(LineRec, 257, 12, False))
                FdCSChong = Trim(HMid(LineRec, 269, 12, False))

                FdCAChongKumak = Trim(HMid(LineRec, 293, 12, False))
                FdCBHBonKumak = Trim(HMid(LineRec, 305, 12, False))
                FdCPChongKumak = Trim(HMid(LineRec, 317, 12, False))
                FdCPBonKumak = Trim(HMid(LineRec, 329, 12, False))
                FdCPChungKumak = Trim(HMid(LineRec, 341, 12, False))
                FdCPBChungKumak = Trim(HMid(LineRec, 353, 12, False))
                FdSChungBchongKumak = Trim(HMid(LineRec, 365, 1, False))

                FdSGunsuSoGae = Trim(HMid(LineRec, 366, 6, False))
                FdSChongSoGae = Trim(HMid(LineRec, 372, 12, False))
                FdSBonSoGae = Trim(HMid(LineRec, 384, 12, False))
                FdSSangKumak = Trim(HMid(LineRec, 396, 12, False))
                FdSBoSoGae = Trim(HMid(LineRec, 420, 12, False))
                FdSJangSoGae = Trim(HMid(LineRec, 432, 12, False))
                FdSJiwon = Trim(HMid(LineRec, 444, 12, False))
                FdSBonHwanSoGae = Trim(HMid(LineRec, 456, 12, False))
                FdSBHBonMinus = Trim(HMid(LineRec, 468, 12, False))
                FdPBonMinus = Trim(HMid(LineRec, 480, 12, False))
                FdSBonAddSoGae = Trim(HMid(LineRec, 492, 12, False))
                FdSBHBonAdd = Trim(HMid(LineRec, 504, 12, False))
                FdPBonAdd = Trim(HMid(LineRec, 516, 12, False))
                FdSSutakSoGae = Trim(HMid(LineRec, 528, 12, False))
                FdSSimsaSoGae = Trim(HMid(LineRec, 540, 12, False))
                FdSChong = Trim(HMid(LineRec, 552, 12, False))
                FdSBChung = Trim(HMid(LineRec, 564, 12, False))
                FdSSBChung = Trim(HMid(LineRec, 576, 12, False))
                FdSDrugMargin = Trim(HMid(LineRec, 588, 12, False))
                FdSSChong = Trim(HMid(LineRec, 600, 12, False))
                FdJDrugMargin = Trim(HMid(LineRec, 612, 12, False))
                FdSAChongKumak = Trim(HMid(LineRec, 624, 12, False))
                FdSBHBonKumak = Trim(HMid(LineRec, 636, 12, False))
                FdSPChongKumak = Trim(HMid(LineRec, 648, 12, False))
                FdSPBonKumak = Trim(HMid(LineRec, 660, 12, False))
                FdSPChungKumak = Trim(HMid(LineRec, 672, 12, False))
                FdSPBChungKumak = Trim(HMid(LineRec, 684, 12, False))

                FdJGunsu = Trim(HMid(LineRec, 697, 6, False))
                FdJChongSoGae = Trim(HMid(LineRec, 703, 12, False))
                FdGGunsu = Trim(HMid(LineRec, 728, 6, False))
                FdGJoSoGae = Trim(HMid(LineRec, 746, 12, False))
            ' Unlike "083", this layout reads FdCBHBonKumak, FdSBHBonMinus, FdSBHBonAdd and
            ' FdSBHBonKumak, and FdCChong moves from 173 to 197. The FdP and FdCP/FdSP fields are
            ' absent and keep their preset 0.
            Case Is = "085"
                FdKihoMaster = Trim(HMid(LineRec, 9, 7, False))
                FdSangyongNo = Trim(HMid(LineRec, 16, 5, False))
                FdMcNum = Trim(HMid(LineRec, 21, 3, False))
                FdCnum = Trim(HMid(LineRec, 24, 10, False))
                FdCheokiNo = Trim(HMid(LineRec, 34, 1, False))
                FdGunsuJogaeSoGae = Trim(HMid(LineRec, 35, 6, False))
                FdChongSoGae = Trim(HMid(LineRec, 41, 12, False))
                FdBonSoGae = Trim(HMid(LineRec, 53, 12, False))
                FdSangKummak = Trim(HMid(LineRec, 65, 12, False))
                FdChungSoGae = Trim(HMid(LineRec, 77, 12, False))
                FdCJangSoGae = Trim(HMid(LineRec, 101, 12, False))
                FdCJiwon = Trim(HMid(LineRec, 113, 12, False))

                FdCChong = Trim(HMid(LineRec, 197, 12, False))
                FdCBChung = Trim(HMid(LineRec, 209, 12, False))
                FdCCBChung = Trim(HMid(LineRec, 221, 12, False))
                FdCDrugMargin = Trim(HMid(LineRec, 233, 12, False))
                FdCSChong = Trim(HMid(LineRec, 245, 12, False))
                FdCAChongKumak = Trim(HMid(LineRec, 269, 12, False))
                FdCBHBonKumak = Trim(HMid(LineRec, 281, 12, False))
                FdSChungBchongKumak = Trim(HMid(LineRec, 293, 1, False))

                FdSGunsuSoGae = Trim(HMid(LineRec, 294, 6, False))
                FdSChongSoGae = Trim(HMid(LineRec, 300, 12, False))
                FdSBonSoGae = Trim(HMid(LineRec, 312, 12, False))
                FdSSangKumak = Trim(HMid(LineRec, 324, 12, False))
                FdSBoSoGae = Trim(HMid(LineRec, 348, 12, False))
                FdSJangSoGae = Trim(HMid(LineRec, 360, 12, False))
                FdSJiwon = Trim(HMid(LineRec, 372, 12, False))
                FdSBonHwanSoGae = Trim(HMid(LineRec, 384, 12, False))
                FdSBHBonMinus = Trim(HMid(LineRec, 396, 12, False))
                FdSBonAddSoGae = Trim(HMid(LineRec, 408, 12, False))
                FdSBHBonAdd = Trim(HMid(LineRec, 420, 12, False))
                FdSSutakSoGae = Trim(HMid(LineRec, 432, 12, False))
                FdSSimsaSoGae = Trim(HMid(LineRec, 444, 12, False))
                FdSChong = Trim(HMid(LineRec, 456, 12, False))
                FdSBChung = Trim(HMid(LineRec, 468, 12, False))
                FdSSBChung = Trim(HMid(LineRec, 480, 12, False))
                FdSDrugMargin = Trim(HMid(LineRec, 492, 12, False))
                FdSSChong = Trim(HMid(LineRec, 504, 12, False))
                FdJDrugMargin = Trim(HMid(LineRec, 516, 12, False))
                FdSAChongKumak = Trim(HMid(LineRec, 528, 12, False))
                FdSBHBonKumak = Trim(HMid(LineRec, 540, 12, False))
                FdJGunsu = Trim(HMid(LineRec, 553, 6, False))
                FdJChongSoGae = Trim(HMid(LineRec, 559, 12, False))
                FdGGunsu = Trim(HMid(LineRec, 584, 6, False))
                FdGJoSoGae = Trim(HMid(LineRec, 602, 12, False))
            ' Compared with "080"-"082", this layout adds FdCAChongKumak at 245 and FdSAChongKumak
            ' at 468. That moves FdSChungBchongKumak from 245 to 257 and FdJGunsu from 457 to 481.
            Case Is = "083"
                FdKihoMaster = Trim(HMid(LineRec, 9, 7, False))
                FdSangyongNo = Trim(HMid(LineRec, 16, 5, False))
                FdMcNum = Trim(HMid(LineRec, 21, 3, False))
                FdCnum = Trim(HMid(LineRec, 24, 10, False))
                FdCheokiNo = Trim(HMid(LineRec, 34, 1, False))
                FdGunsuJogaeSoGae = Trim(HMid(LineRec, 35, 6, False))
                FdChongSoGae = Trim(HMid(LineRec, 41, 12, False))
                FdBonSoGae = Trim(HMid(LineRec, 53, 12, False))
                FdSangKummak = Trim(HMid(LineRec, 65, 12, False))
                FdChungSoGae = Trim(HMid(LineRec, 77, 12, False))
                FdCJangSoGae = Trim(HMid(LineRec, 101, 12, False))
                FdCJiwon = Trim(HMid(LineRec, 113, 12, False))

                FdCChong = Trim(HMid(LineRec, 173, 12, False))
                FdCBChung = Trim(HMid(LineRec, 185, 12, False))
                FdCCBChung = Trim(HMid(LineRec, 197, 12, False))
                FdCDrugMargin = Trim(HMid(LineRec, 209, 12, False))
                FdCSChong = Trim(HMid(LineRec, 221, 12, False))
                FdCAChongKumak = Trim(HMid(LineRec, 245, 12, False))
                FdSChungBchongKumak = Trim(HMid(LineRec, 257, 1, False))

                FdSGunsuSoGae = Trim(HMid(LineRec, 258, 6, False))
                FdSChongSoGae = Trim(HMid(LineRec, 264, 12, False))
                FdSBonSoGae = Trim(HMid(LineRec, 276, 12, False))
                FdSSangKumak = Trim(HMid(LineRec, 288, 12, False))
                FdSBoSoGae = Trim(HMid(LineRec, 312, 12, False))
                FdSJangSoGae = Trim(HMid(LineRec, 324, 12, False))
                FdSJiwon = Trim(HMid(LineRec, 336, 12, False))
                FdSBonHwanSoGae = Trim(HMid(LineRec, 348, 12, False))

                FdSBonAddSoGae = Trim(HMid(LineRec, 360, 12, False))
                FdSSutakSoGae = Trim(HMid(LineRec, 372, 12, False))
                FdSSimsaSoGae = Trim(HMid(LineRec, 384, 12, False))
                FdSChong = Trim(HMid(LineRec, 396, 12, False))
                FdSBChung = Trim(HMid(LineRec, 408, 12, False))
                FdSSBChung = Trim(HMid(LineRec, 420, 12, False))
                FdSDrugMargin = Trim(HMid(LineRec, 432, 12, False))
                FdSSChong = Trim(HMid(LineRec, 444, 12, False))
                FdJDrugMargin = Trim(HMid(LineRec, 456, 12, False))
                FdSAChongKumak = Trim(HMid(LineRec, 468, 12, False))

                FdJGunsu = Trim(HMid(LineRec, 481, 6, False))
                FdJChongSoGae = Trim(HMid(LineRec, 487, 12, False))
                FdGGunsu = Trim(HMid(LineRec, 512, 6, False))
                FdGJoSoGae = Trim(HMid(LineRec, 530, 12, False))
            ' Versions "080", "081" and "082" share one layout. Is applies only to the first value
            ' and the other two are plain equality tests, which compare the same way. Compared
            ' with "069", this layout adds the five DrugMargin and SChong-type fields
            ' FdCDrugMargin, FdCSChong, FdSDrugMargin, FdSSChong and FdJDrugMargin.
            Case Is = "080", "081", "082"
                FdKihoMaster = Trim(HMid(LineRec, 9, 7, False))
                FdSangyongNo = Trim(HMid(LineRec, 16, 5, False))
                FdMcNum = Trim(HMid(LineRec, 21, 3, False))
                FdCnum = Trim(HMid(LineRec, 24, 10, False))
                FdCheokiNo = Trim(HMid(LineRec, 34, 1, False))
                FdGunsuJogaeSoGae = Trim(HMid(LineRec, 35, 6, False))
                FdChongSoGae = Trim(HMid(LineRec, 41, 12, False))
                FdBonSoGae = Trim(HMid(LineRec, 53, 12, False))
                FdSangKummak = Trim(HMid(LineRec, 65, 12, False))
                FdChungSoGae = Trim(HMid(LineRec, 77, 12, False))
                FdCJangSoGae = Trim(HMid(LineRec, 101, 12, False))
                FdCJiwon = Trim(HMid(LineRec, 113, 12, False))

                FdCChong = Trim(HMid(LineRec, 173, 12, False))
                FdCBChung = Trim(HMid(LineRec, 185, 12, False))
                FdCCBChung = Trim(HMid(LineRec, 197, 12, False))
                FdCDrugMargin = Trim(HMid(LineRec, 209, 12, False))
                FdCSChong = Trim(HMid(LineRec, 221, 12, False))

                FdSChungBchongKumak = Trim(HMid(LineRec, 245, 1, False))

                FdSGunsuSoGae = Trim(HMid(LineRec, 246, 6, False))
                FdSChongSoGae = Trim(HMid(LineRec, 252, 12, False))
                FdSBonSoGae = Trim(HMid(LineRec, 264, 12, False))
                FdSSangKumak = Trim(HMid(LineRec, 276, 12, False))
                FdSBoSoGae = Trim(HMid(LineRec, 300, 12, False))

                FdSJangSoGae = Trim(HMid(LineRec, 312, 12, False))
                FdSJiwon = Trim(HMid(LineRec, 324, 12, False))
                FdSBonHwanSoGae = Trim(HMid(LineRec, 336, 12, False))

                FdSBonAddSoGae = Trim(HMid(LineRec, 348, 12, False))
                FdSSutakSoGae = Trim(HMid(LineRec, 360, 12, False))
                FdSSimsaSoGae = Trim(HMid(LineRec, 372, 12, False))
                FdSChong = Trim(HMid(LineRec, 384, 12, False))
                FdSBChung = Trim(HMid(LineRec, 396, 12, False))
                FdSSBChung = Trim(HMid(LineRec, 408, 12, False))
                FdSDrugMargin = Trim(HMid(LineRec, 420, 12, False))
                FdSSChong = Trim(HMid(LineRec, 432, 12, False))
                FdJDrugMargin = Trim(HMid(LineRec, 444, 12, False))

                FdJGunsu = Trim(HMid(LineRec, 457, 6, False))
                FdJChongSoGae = Trim(HMid(LineRec, 463, 12, False))
                FdGGunsu = Trim(HMid(LineRec, 488, 6, False))
                FdGJoSoGae = Trim(HMid(LineRec, 506, 12, False))
            ' Reads FdCJangSoGae and FdSJangSoGae, which "066"-"068" lack. To make room, FdCJiwon
            ' moves from 101 to 113 and FdCChong from 161 to 173.
            Case Is = "069"
                FdKihoMaster = Trim(HMid(LineRec, 9, 7, False))
                FdSangyongNo = Trim(HMid(LineRec, 16, 5, False))
                FdMcNum = Trim(HMid(LineRec, 21, 3, False))
                FdCnum = Trim(HMid(LineRec, 24, 10, False))
                FdCheokiNo = Trim(HMid(LineRec, 34, 1, False))
                FdGunsuJogaeSoGae = Trim(HMid(LineRec, 35, 6, False))
                FdChongSoGae = Trim(HMid(LineRec, 41, 12, False))
                FdBonSoGae = Trim(HMid(LineRec, 53, 12, False))
                FdSangKummak = Trim(HMid(LineRec, 65, 12, False))
                FdChungSoGae = Trim(HMid(LineRec, 77, 12, False))
                FdCJangSoGae = Trim(HMid(LineRec, 101, 12, False))
                FdCJiwon = Trim(HMid(LineRec, 113, 12, False))

                FdCChong = Trim(HMid(LineRec, 173, 12, False))
                FdCBChung = Trim(HMid(LineRec, 185, 12, False))
                FdCCBChung = Trim(HMid(LineRec, 197, 12, False))

                FdSChungBchongKumak = Trim(HMid(LineRec, 209, 1, False))

                FdSGunsuSoGae = Trim(HMid(LineRec, 210, 6, False))
                FdSChongSoGae = Trim(HMid(LineRec, 216, 12, False))
                FdSBonSoGae = Trim(HMid(LineRec, 228, 12, False))
                FdSSangKumak = Trim(HMid(LineRec, 240, 12, False))
                ' The span 252-263 after SSangKumak is not read.
                FdSBoSoGae = Trim(HMid(LineRec, 264, 12, False))
                FdSJangSoGae = Trim(HMid(LineRec, 276, 12, False))

                FdSJiwon = Trim(HMid(LineRec, 288, 12, False))
                FdSBonHwanSoGae = Trim(HMid(LineRec, 300, 12, False))
                FdSBonAddSoGae = Trim(HMid(LineRec, 312, 12, False))
                FdSSutakSoGae = Trim(HMid(LineRec, 324, 12, False))
                FdSSimsaSoGae = Trim(HMid(LineRec, 336, 12, False))
                FdSChong = Trim(HMid(LineRec, 348, 12, False))
                FdSBChung = Trim(HMid(LineRec, 360, 12, False))
                FdSSBChung = Trim(HMid(LineRec, 372, 12, False))

                FdJGunsu = Trim(HMid(LineRec, 385, 6, False))
                FdJChongSoGae = Trim(HMid(LineRec, 391, 12, False))
                FdGGunsu = Trim(HMid(LineRec, 416, 6, False))
                FdGJoSoGae = Trim(HMid(LineRec, 434, 12, False))
            ' Compared with "062"-"065", this layout adds FdCJiwon at 101 and FdSJiwon at 264, so
            ' FdCChong moves from 149 to 161 and FdSChungBchongKumak from 185 to 197.
            Case Is = "066", "067", "068"
                FdKihoMaster = Trim(HMid(LineRec, 9, 7, False))
                FdSangyongNo = Trim(HMid(LineRec, 16, 5, False))
                FdMcNum = Trim(HMid(LineRec, 21, 3, False))
                FdCnum = Trim(HMid(LineRec, 24, 10, False))
                FdCheokiNo = Trim(HMid(LineRec, 34, 1, False))
                FdGunsuJogaeSoGae = Trim(HMid(LineRec, 35, 6, False))
                FdChongSoGae = Trim(HMid(LineRec, 41, 12, False))
                FdBonSoGae = Trim(HMid(LineRec, 53, 12, False))
                FdSangKummak = Trim(HMid(LineRec, 65, 12, False))
                FdChungSoGae = Trim(HMid(LineRec, 77, 12, False))
                FdCJiwon = Trim(HMid(LineRec, 101, 12, False))

                FdCChong = Trim(HMid(LineRec, 161, 12, False))
                FdCBChung = Trim(HMid(LineRec, 173, 12, False))
                FdCCBChung = Trim(HMid(LineRec, 185, 12, False))

                FdSChungBchongKumak = Trim(HMid(LineRec, 197, 1, False))

                FdSGunsuSoGae = Trim(HMid(LineRec, 198, 6, False))
                FdSChongSoGae = Trim(HMid(LineRec, 204, 12, False))
                FdSBonSoGae = Trim(HMid(LineRec, 216, 12, False))
                FdSSangKumak = Trim(HMid(LineRec, 228, 12, False))
                FdSBoSoGae = Trim(HMid(LineRec, 252, 12, False))

                FdSJiwon = Trim(HMid(LineRec, 264, 12, False))
                FdSBonHwanSoGae = Trim(HMid(LineRec, 276, 12, False))
                FdSBonAddSoGae = Trim(HMid(LineRec, 288, 12, False))
                FdSSutakSoGae = Trim(HMid(LineRec, 300, 12, False))
                FdSSimsaSoGae = Trim(HMid(LineRec, 312, 12, False))
                FdSChong = Trim(HMid(LineRec, 324, 12, False))
                FdSBChung = Trim(HMid(LineRec, 336, 12, False))
                FdSSBChung = Trim(HMid(LineRec, 348, 12, False))

                FdJGunsu = Trim(HMid(LineRec, 361, 6, False))
                FdJChongSoGae = Trim(HMid(LineRec, 367, 12, False))
                FdGGunsu = Trim(HMid(LineRec, 392, 6, False))
                FdGJoSoGae = Trim(HMid(LineRec, 410, 12, False))
            ' Compared with "060"-"061", this layout adds the three FdC and three FdS Chong/BChung
            ' amounts. The second block therefore starts at 185 instead of 149, and FdJGunsu at
            ' 337 instead of 265.
            Case Is = "062", "063", "064", "065"
                FdKihoMaster = Trim(HMid(LineRec, 9, 7, False))
                FdSangyongNo = Trim(HMid(LineRec, 16, 5, False))
                FdMcNum = Trim(HMid(LineRec, 21, 3, False))
                FdCnum = Trim(HMid(LineRec, 24, 10, False))
                FdCheokiNo = Trim(HMid(LineRec, 34, 1, False))
                FdGunsuJogaeSoGae = Trim(HMid(LineRec, 35, 6, False))
                FdChongSoGae = Trim(HMid(LineRec, 41, 12, False))
                FdBonSoGae = Trim(HMid(LineRec, 53, 12, False))
                FdSangKummak = Trim(HMid(LineRec, 65, 12, False))
                FdChungSoGae = Trim(HMid(LineRec, 77, 12, False))

                FdCChong = Trim(HMid(LineRec, 149, 12, False))
                FdCBChung = Trim(HMid(LineRec, 161, 12, False))
                FdCCBChung = Trim(HMid(LineRec, 173, 12, False))

                FdSChungBchongKumak = Trim(HMid(LineRec, 185, 1, False))

                FdSGunsuSoGae = Trim(HMid(LineRec, 186, 6, False))
                FdSChongSoGae = Trim(HMid(LineRec, 192, 12, False))
                FdSBonSoGae = Trim(HMid(LineRec, 204, 12, False))
                FdSSangKumak = Trim(HMid(LineRec, 216, 12, False))
                FdSBoSoGae = Trim(HMid(LineRec, 240, 12, False))
                FdSBonHwanSoGae = Trim(HMid(LineRec, 252, 12, False))
                FdSBonAddSoGae = Trim(HMid(LineRec, 264, 12, False))
                FdSSutakSoGae = Trim(HMid(LineRec, 276, 12, False))
                FdSSimsaSoGae = Trim(HMid(LineRec, 288, 12, False))
                FdSChong = Trim(HMid(LineRec, 300, 12, False))
                FdSBChung = Trim(HMid(LineRec, 312, 12, False))
                FdSSBChung = Trim(HMid(LineRec, 324, 12, False))

                FdJGunsu = Trim(HMid(LineRec, 337, 6, False))
                FdJChongSoGae = Trim(HMid(LineRec, 343, 12, False))
                FdGGunsu = Trim(HMid(LineRec, 368, 6, False))
                FdGJoSoGae = Trim(HMid(LineRec, 386, 12, False))
            ' Oldest layout that carries FdCnum in the record. It reads no FdCChong, FdSChong or
            ' related amounts, so those columns are written as the preset 0.
            Case Is = "060", "061"
                FdKihoMaster = Trim(HMid(LineRec, 9, 7, False))
                FdSangyongNo = Trim(HMid(LineRec, 16, 5, False))
                FdMcNum = Trim(HMid(LineRec, 21, 3, False))
                FdCnum = Trim(HMid(LineRec, 24, 10, False))
                FdCheokiNo = Trim(HMid(LineRec, 34, 1, False))
                FdGunsuJogaeSoGae = Trim(HMid(LineRec, 35, 6, False))
                FdChongSoGae = Trim(HMid(LineRec, 41, 12, False))
                FdBonSoGae = Trim(HMid(LineRec, 53, 12, False))
                FdSangKummak = Trim(HMid(LineRec, 65, 12, False))
                FdChungSoGae = Trim(HMid(LineRec, 77, 12, False))

                FdSChungBchongKumak = Trim(HMid(LineRec, 149, 1, False))

                FdSGunsuSoGae = Trim(HMid(LineRec, 150, 6, False))
                FdSChongSoGae = Trim(HMid(LineRec, 156, 12, False))
                FdSBonSoGae = Trim(HMid(LineRec, 168, 12, False))
                FdSSangKumak = Trim(HMid(LineRec, 180, 12, False))
                FdSBoSoGae = Trim(HMid(LineRec, 204, 12, False))

                FdSBonHwanSoGae = Trim(HMid(LineRec, 216, 12, False))
                FdSBonAddSoGae = Trim(HMid(LineRec, 228, 12, False))
                FdSSutakSoGae = Trim(HMid(LineRec, 240, 12, False))
                FdSSimsaSoGae = Trim(HMid(LineRec, 252, 12, False))
                FdJGunsu = Trim(HMid(LineRec, 265, 6, False))
                FdJChongSoGae = Trim(HMid(LineRec, 271, 12, False))
                FdGGunsu = Trim(HMid(LineRec, 296, 6, False))
                FdGJoSoGae = Trim(HMid(LineRec, 314, 12, False))
            ' Reached by every version that no earlier case names, including anything below "060"
            ' and gaps such as "084" or "086". With no 10-character field at 24, FdCheokiNo
            ' through FdBonSoGae sit 10 positions earlier than in "060". With no FdSangKummak,
            ' FdChungSoGae through FdSBonSoGae sit 22 earlier. With no FdSSangKumak, everything
            ' from FdSBoSoGae on sits 34 earlier, for example FdJGunsu at 231 instead of 265.
            Case Else
                FdKihoMaster = Trim(HMid(LineRec, 9, 7, False))
                FdSangyongNo = Trim(HMid(LineRec, 16, 5, False))
                FdMcNum = Trim(HMid(LineRec, 21, 3, False))
                FdCheokiNo = Trim(HMid(LineRec, 24, 1, False))
                FdGunsuJogaeSoGae = Trim(HMid(LineRec, 25, 6, False))
                FdChongSoGae = Trim(HMid(LineRec, 31, 12, False))
                FdBonSoGae = Trim(HMid(LineRec, 43, 12, False))
                FdChungSoGae = Trim(HMid(LineRec, 55, 12, False))

                FdSChungBchongKumak = Trim(HMid(LineRec, 127, 1, False))

                FdSGunsuSoGae = Trim(HMid(LineRec, 128, 6, False))
                FdSChongSoGae = Trim(HMid(LineRec, 134, 12, False))
                FdSBonSoGae = Trim(HMid(LineRec, 146, 12, False))
                FdSBoSoGae = Trim(HMid(LineRec, 170, 12, False))
                FdSBonHwanSoGae = Trim(HMid(LineRec, 182, 12, False))
                FdSBonAddSoGae = Trim(HMid(LineRec, 194, 12, False))
                FdSSutakSoGae = Trim(HMid(LineRec, 206, 12, False))
                FdSSimsaSoGae = Trim(HMid(LineRec, 218, 12, False))
                FdJGunsu = Trim(HMid(LineRec, 231, 6, False))
                FdJChongSoGae = Trim(HMid(LineRec, 237, 12, False))
                FdGGunsu = Trim(HMid(LineRec, 262, 6, False))
                FdGJoSoGae = Trim(HMid(LineRec, 280, 12, False))
                ' This layout has no FdCnum field, so the value comes from ChungguNORead keyed by
                ' FdKihoMaster. It is used as returned and written as quoted text like the other
                ' four text values.
                FdCnum = ChungguNORead(FdKihoMaster)

        End Select

        ' Each of the 51 values written unquoted has a guard here. A field that trims to "" (for
        ' example a 12-character span of spaces) or contains other non-numeric text becomes "0",
        ' so its slot in the VALUES list still holds a number. A value such as "-1200" passes
        ' through unchanged. The guards run after the Select, so they cover the parsed values and
        ' the presets alike.
        If IsNumeric(FdGunsuJogaeSoGae) = False Then FdGunsuJogaeSoGae = CStr(0)
        If IsNumeric(FdChongSoGae) = False Then FdChongSoGae = CStr(0)
        If IsNumeric(FdBonSoGae) = False Then FdBonSoGae = CStr(0)
        If IsNumeric(FdSangKummak) = False Then FdSangKummak = CStr(0)
        If IsNumeric(FdChungSoGae) = False Then FdChungSoGae = CStr(0)
        If IsNumeric(FdSGunsuSoGae) = False Then FdSGunsuSoGae = CStr(0)
        If IsNumeric(FdSChongSoGae) = False Then FdSChongSoGae = CStr(0)
        If IsNumeric(FdSBonSoGae) = False Then FdSBonSoGae = CStr(0)
        If IsNumeric(FdSSangKumak) = False Then FdSSangKumak = CStr(0)
        If IsNumeric(FdSBoSoGae) = False Then FdSBoSoGae = CStr(0)
        If IsNumeric(FdSBonHwanSoGae) = False Then FdSBonHwanSoGae = CStr(0)
        If IsNumeric(FdSBonAddSoGae) = False Then FdSBonAddSoGae = CStr(0)
        If IsNumeric(FdSSutakSoGae) = False Then FdSSutakSoGae = CStr(0)
        If IsNumeric(FdSSimsaSoGae) = False Then FdSSimsaSoGae = CStr(0)
        If IsNumeric(FdJGunsu) = False Then FdJGunsu = CStr(0)
        If IsNumeric(FdJChongSoGae) = False Then FdJChongSoGae = CStr(0)
        If IsNumeric(FdGGunsu) = False Then FdGGunsu = CStr(0)
        If IsNumeric(FdGJoSoGae) = False Then FdGJoSoGae = CStr(0)
        If IsNumeric(FdCChong) = False Then FdCChong = CStr(0)
        If IsNumeric(FdCBChung) = False Then FdCBChung = CStr(0)
        If IsNumeric(FdCCBChung) = False Then FdCCBChung = CStr(0)
        If IsNumeric(FdSChong) = False Then FdSChong = CStr(0)
        If IsNumeric(FdSBChung) = False Then FdSBChung = CStr(0)
        If IsNumeric(FdSSBChung) = False Then FdSSBChung = CStr(0)
        If IsNumeric(FdCJiwon) = False Then FdCJiwon = CStr(0)
        If IsNumeric(FdSJiwon) = False Then FdSJiwon = CStr(0)
        If IsNumeric(FdCJangSoGae) = False Then FdCJangSoGae = CStr(0)
        If IsNumeric(FdSJangSoGae) = False Then FdSJangSoGae = CStr(0)
        If IsNumeric(FdCDrugMargin) = False Then FdCDrugMargin = CStr(0)
        If IsNumeric(FdCSChong) = False Then FdCSChong = CStr(0)
        If IsNumeric(FdSDrugMargin) = False Then FdSDrugMargin = CStr(0)
        If IsNumeric(FdSSChong) = False Then FdSSChong = CStr(0)
        If IsNumeric(FdJDrugMargin) = False Then FdJDrugMargin = CStr(0)
        If IsNumeric(FdCAChongKumak) = False Then FdCAChongKumak = CStr(0)
        If IsNumeric(FdSAChongKumak) = False Then FdSAChongKumak = CStr(0)
        If IsNumeric(FdSBHBonMinus) = False Then FdSBHBonMinus = CStr(0)
        If IsNumeric(FdSBHBonAdd) = False Then FdSBHBonAdd = CStr(0)
        If IsNumeric(FdCBHBonKumak) = False Then FdCBHBonKumak = CStr(0)
        If IsNumeric(FdSBHBonKumak) = False Then FdSBHBonKumak = CStr(0)
        If IsNumeric(FdPBonMinus) = False Then FdPBonMinus = CStr(0)
        If IsNumeric(FdPBonAdd) = False Then FdPBonAdd = CStr(0)
        If IsNumeric(FdCPChongKumak) = False Then FdCPChongKumak = CStr(0)
        If IsNumeric(FdCPBonKumak) = False Then FdCPBonKumak = CStr(0)
        If IsNumeric(FdCPChungKumak) = False Then FdCPChungKumak = CStr(0)
        If IsNumeric(FdCPBChungKumak) = False Then FdCPBChungKumak = CStr(0)
        If IsNumeric(FdSPChongKumak) = False Then FdSPChongKumak = CStr(0)
        If IsNumeric(FdSPBonKumak) = False Then FdSPBonKumak = CStr(0)
        If IsNumeric(FdSPChungKumak) = False Then FdSPChungKumak = CStr(0)
        If IsNumeric(FdSPBChungKumak) = False Then FdSPBChungKumak = CStr(0)
        If IsNumeric(FdSBonMinus) = False Then FdSBonMinus = CStr(0)
        If IsNumeric(FdSBonAdd) = False Then FdSBonAdd = CStr(0)

        ' Escapes the five values placed inside single quotes. Each backslash is doubled first,
        ' then each single quote is doubled, so O'K\ is written as O''K\\ between the quotes.
        Dim SqlText As Func(Of String, String) = Function(v) Replace(Replace(v, "\", "\\"), "'", "''")

        ' REPLACE INTO, as MySQL-style SQL defines it, removes any existing row with the same
        ' primary or unique key before inserting. A record whose key repeats an existing row's key
        ' therefore overwrites that row rather than failing.
        DbFileName = " REPLACE INTO f0204 "
        ' Columns and values are paired only by position. The list names 56 columns and the VALUES
        ' part supplies 56 values in the same order, so adding or moving a field means editing
        ' both lists together.
        DbFileName = DbFileName & " ( f0204_schasu, f0204_jupnum, f0204_mcnum, f0204_chilyun, f0204_cnum, f0204_cgunsusogae, f0204_cchongsogae, f0204_cbonsogae, f0204_csangkumak, f0204_cchungsogae, "
        DbFileName = DbFileName & " f0204_sgunsusogae, f0204_schongsogae, f0204_sbonsogae, f0204_ssangkumak, f0204_sbosogae, f0204_sbonhwansogae, f0204_sbonaddsogae, f0204_ssutaksogae, f0204_ssimsasogae, "
        DbFileName = DbFileName & " f0204_jgunsu, f0204_jchongsogae, f0204_ggunsu, f0204_gjosogae, f0204_cchong, f0204_cbchung, f0204_ccbchung, f0204_schong, f0204_sbchung, f0204_ssbchung, f0204_cjiwon, "
        DbFileName = DbFileName & " f0204_sjiwon, f0204_cjangsogae, f0204_sjangsogae, f0204_cdrugmargin, f0204_cschong, f0204_sdrugmargin, f0204_sschong, f0204_jdrugmargin, f0204_cachongkumak, "
        DbFileName = DbFileName & " f0204_sachongkumak, f0204_sbhbonminus, f0204_sbhbonadd, f0204_cbhbonkumak, f0204_sbhbonkumak, f0204_pbonminus, f0204_pbonadd, f0204_cpchongkumak, f0204_cpbonkumak, "
        DbFileName = DbFileName & " f0204_cpchungkumak, f0204_cpbchungkumak, f0204_spchongkumak, f0204_spbonkumak, f0204_spchungkumak, f0204_spbchungkumak, f0204_sbonminus, f0204_sbonadd ) "
        ' The first five values are text passed through SqlText and wrapped in quotes. All later
        ' values are pasted bare and depend on the IsNumeric guards above.
        DbFileName = DbFileName & " VALUES ( "
        ' By position, FdSchBunho fills f0204_schasu, FdKihoMaster fills f0204_jupnum,
        ' FdSangyongNo fills f0204_mcnum, FdMcNum fills f0204_chilyun and FdCnum fills f0204_cnum.
        ' From FdGunsuJogaeSoGae on, each value matches the next column name in order.
        DbFileName = DbFileName & " '" & SqlText(FdSchBunho) & "', '" & SqlText(FdKihoMaster) & "', '" & SqlText(FdSangyongNo) & "', '" & SqlText(FdMcNum) & "', '" & SqlText(FdCnum) & "', " & FdGunsuJogaeSoGae & ", " & FdChongSoGae & ", " & FdBonSoGae & ", "
        DbFileName = DbFileName & " " & FdSangKummak & ", " & FdChungSoGae & ", " & FdSGunsuSoGae & ", " & FdSChongSoGae & ", " & FdSBonSoGae & ", " & FdSSangKumak & ", " & FdSBoSoGae & ", "
        DbFileName = DbFileName & " " & FdSBonHwanSoGae & ", " & FdSBonAddSoGae & ", " & FdSSutakSoGae & ", " & FdSSimsaSoGae & ", " & FdJGunsu & ", " & FdJChongSoGae & ", " & FdGGunsu & ", "
        ' FdGJoSoGae is the 23rd value, matching f0204_gjosogae. From FdCChong on, the values
        ' follow the column list from f0204_cchong through f0204_sbonadd.
        DbFileName = DbFileName & " " & FdGJoSoGae & ", " & FdCChong & ", " & FdCBChung & ", " & FdCCBChung & ", " & FdSChong & ", " & FdSBChung & ", " & FdSSBChung & ", " & FdCJiwon & ", " & FdSJiwon & ", "
        DbFileName = DbFileName & " " & FdCJangSoGae & ", " & FdSJangSoGae & ", " & FdCDrugMargin & ", " & FdCSChong & ", " & FdSDrugMargin & ", " & FdSSChong & ", " & FdJDrugMargin & ", " & FdCAChongKumak & ", "
        DbFileName = DbFileName & " " & FdSAChongKumak & ", " & FdSBHBonMinus & ", " & FdSBHBonAdd & ", " & FdCBHBonKumak & ", " & FdSBHBonKumak & ", " & FdPBonMinus & ", " & FdPBonAdd & ", " & FdCPChongKumak & ", "
        DbFileName = DbFileName & " " & FdCPBonKumak & ", " & FdCPChungKumak & ", " & FdCPBChungKumak & ", " & FdSPChongKumak & ", " & FdSPBonKumak & ", " & FdSPChungKumak & ", " & FdSPBChungKumak & ", " & FdSBonMinus & ", "
        ' FdSBonAdd is the 56th value and closes the list, so no comma follows it.
        DbFileName = DbFileName & " " & FdSBonAdd & " ) "

        ' The finished statement is passed with the shared myCon and WSREC.DBDir. This sub checks
        ' nothing after the call, so whatever My_EXECUTE does on failure decides what happens to
        ' this record.
        My_EXECUTE(myCon, DbFileName, WSREC.DBDir)

    End Sub

End Class
