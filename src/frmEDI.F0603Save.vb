' Parses one fixed-width record line and writes it as a row of the f0603 table through the MySQL
' connection myCon. The first two fields are read first so that F060VersionCheck can pick a layout
' version. The Select then reads every other field at that version's column offsets. Fields are
' normalised so the numeric ones can be written into the SQL unquoted, and the row is written with
' REPLACE INTO. The caller owns Dup and svKey and must pass the same variables for consecutive
' lines, because they carry the running sequence number from one call to the next.
Imports ComPublic.clsPublic
Imports cspModCommon.modCommon
Imports DevExpress.XtraEditors.XtraForm
Imports DevExpress.XtraEditors
Imports cspModels
Imports DevExpress.Utils
Imports cspModComSpread
Imports MySql.Data.MySqlClient

Partial Public Class frmEDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads LineRec, writes one f0603 row and updates Dup and svKey in place. It returns without
    ''' writing anything when F060VersionCheck gives a blank version.
    ''' </summary>
    Private Sub F0603Save(LineRec As String, ByRef Dup As Long, ByRef svKey As String)
        Dim bScode As String = ""
        Dim f0603_sayu As String
        Dim f0603_jokumak As String
        Dim f0603_reason As String
        Dim f0603_bigo As String
        Dim f0603_index As String
        Dim V_d0301_charge As String
        Dim v_svc_gbn As String

        Dim d03_bcode As String
        Dim d03_cgrade As String
        Dim d03_name As String
        Dim d03_tgu As String
        Dim d03_suga As String
        Dim d03_gugbun As String
        Dim d03_sayu As String
        Dim d03_sdate As String
        Dim d03_edate As String
        Dim d03_time As String
        Dim d03_saveTime As String
        Dim d03_mager As String
        Dim d03_boninamount As String
        Dim d03_bobounamount As String
        Dim d03_bonip_sogup As String

        Dim bigoitem As String
        Dim nn As String

        Dim ex As String

        ' The first two fields sit at the same place in every layout, so they can be read before
        ' the version is known. Each branch reads the second field again at the same position.
        d03_bcode = Trim(HLeft(LineRec, 8))
        d03_cgrade = Trim(HMid(LineRec, 9, 7))
        v_svc_gbn = F060VersionCheck(d03_bcode, d03_cgrade)
        ' A blank version means no layout applies, so the line is skipped and Dup and svKey stay
        ' unchanged.
        If Trim(v_svc_gbn) = "" Then Exit Sub
        ' Older layouts do not carry every field, so these defaults stand in for whatever a branch
        ' leaves unset. For example, versions 064 and below never read the mager field, so it
        ' stays 0.
        d03_gugbun = ""
        d03_sayu = 0
        d03_time = 0
        d03_saveTime = 0
        f0603_sayu = ""
        d03_mager = 0
        f0603_jokumak = ""
        d03_boninamount = 0
        d03_bobounamount = 0
        f0603_index = "1"
        ' Within each branch the fields are contiguous: each start column is the previous start
        ' plus its length (16+5=21, 21+3=24). Widening one field therefore moves every later start
        ' in that branch.
        Select Case Trim(v_svc_gbn)
            ' This is a string comparison, checked before the exact cases, so any version that
            ' sorts at or after "091" takes the newest layout, such as "095" or "100".
            Case Is >= "091"
                d03_cgrade = Trim(HMid(LineRec, 9, 7))
                d03_tgu = Trim(HMid(LineRec, 16, 5))
                d03_suga = Trim(HMid(LineRec, 21, 3))
                d03_name = Trim(HMid(LineRec, 24, 10))
                d03_sdate = Trim(HMid(LineRec, 34, 5))
                d03_edate = Trim(HMid(LineRec, 39, 4))
                V_d0301_charge = Trim(HMid(LineRec, 43, 1))
                d03_gugbun = Trim(HMid(LineRec, 44, 9))
                ' This field is 12 characters here rather than 10. That is why every later start
                ' is 2 columns further on than in the 082 layout, e.g. the reason field at 110
                ' instead of 108.
                d03_sayu = Trim(HMid(LineRec, 53, 12))
                d03_time = Trim(HMid(LineRec, 65, 7))
                d03_saveTime = Trim(HMid(LineRec, 72, 3))
                d03_mager = Trim(HMid(LineRec, 75, 9))
                d03_boninamount = Trim(HMid(LineRec, 84, 10))
                d03_bobounamount = Trim(HMid(LineRec, 94, 10))
                d03_bonip_sogup = Trim(HMid(LineRec, 104, 2))
                f0603_sayu = Trim(HMid(LineRec, 106, 2))
                f0603_jokumak = Trim(HMid(LineRec, 108, 2))
                f0603_reason = Trim(HMid(LineRec, 110, 10))
                f0603_bigo = Trim(HMid(LineRec, 120, 2))
                bigoitem = Trim(HMid(LineRec, 122, 1750))
                ' Each numeric field is passed to SosuGaesan with width arguments that match its
                ' layout. A non-numeric value is left as read and replaced by 0 after the Select.
                If IsNumeric(d03_sayu) = True Then d03_sayu = SosuGaesan(d03_sayu, 10, 2)
                If IsNumeric(d03_time) = True Then d03_time = SosuGaesan(d03_time, 5, 2)
                If IsNumeric(d03_mager) = True Then d03_mager = SosuGaesan(d03_mager, 5, 4)
            Case "082", "083", "085", "089"
                d03_cgrade = Trim(HMid(LineRec, 9, 7))
                d03_tgu = Trim(HMid(LineRec, 16, 5))
                d03_suga = Trim(HMid(LineRec, 21, 3))
                d03_name = Trim(HMid(LineRec, 24, 10))
                d03_sdate = Trim(HMid(LineRec, 34, 5))
                d03_edate = Trim(HMid(LineRec, 39, 4))
                V_d0301_charge = Trim(HMid(LineRec, 43, 1))
                d03_gugbun = Trim(HMid(LineRec, 44, 9))
                d03_sayu = Trim(HMid(LineRec, 53, 10))
                d03_time = Trim(HMid(LineRec, 63, 7))
                d03_saveTime = Trim(HMid(LineRec, 70, 3))
                ' This field is 9 characters here but 7 in 080 and 081, and its SosuGaesan call
                ' uses 4 rather than 2 as its last argument.
                d03_mager = Trim(HMid(LineRec, 73, 9))
                d03_boninamount = Trim(HMid(LineRec, 82, 10))
                d03_bobounamount = Trim(HMid(LineRec, 92, 10))
                d03_bonip_sogup = Trim(HMid(LineRec, 102, 2))
                f0603_sayu = Trim(HMid(LineRec, 104, 2))
                f0603_jokumak = Trim(HMid(LineRec, 106, 2))
                f0603_reason = Trim(HMid(LineRec, 108, 8))
                f0603_bigo = Trim(HMid(LineRec, 116, 2))
                bigoitem = Trim(HMid(LineRec, 118, 1750))
                If IsNumeric(d03_sayu) = True Then d03_sayu = SosuGaesan(d03_sayu, 8, 2)
                If IsNumeric(d03_time) = True Then d03_time = SosuGaesan(d03_time, 5, 2)
                If IsNumeric(d03_mager) = True Then d03_mager = SosuGaesan(d03_mager, 5, 4)
            ' Same as the 082 layout up to the mager field, which is only 7 characters here, so
            ' the two amount fields start at 80 and 90 instead of 82 and 92.
            Case "080", "081"
                d03_cgrade = Trim(HMid(LineRec, 9, 7))
                d03_tgu = Trim(HMid(LineRec, 16, 5))
                d03_suga = Trim(HMid(LineRec, 21, 3))
                d03_name = Trim(HMid(LineRec, 24, 10))
                d03_sdate = Trim(HMid(LineRec, 34, 5))
                d03_edate = Trim(HMid(LineRec, 39, 4))
                V_d0301_charge = Trim(HMid(LineRec, 43, 1))
                d03_gugbun = Trim(HMid(LineRec, 44, 9))
                d03_sayu = Trim(HMid(LineRec, 53, 10))
                d03_time = Trim(HMid(LineRec, 63, 7))
                d03_saveTime = Trim(HMid(LineRec, 70, 3))
                d03_mager = Trim(HMid(LineRec, 73, 7))
                d03_boninamount = Trim(HMid(LineRec, 80, 10))
                d03_bobounamount = Trim(HMid(LineRec, 90, 10))
                d03_bonip_sogup = Trim(HMid(LineRec, 100, 2))
                f0603_sayu = Trim(HMid(LineRec, 102, 2))
                f0603_jokumak = Trim(HMid(LineRec, 104, 2))
                f0603_reason = Trim(HMid(LineRec, 106, 8))
                f0603_bigo = Trim(HMid(LineRec, 114, 2))
                bigoitem = Trim(HMid(LineRec, 116, 1750))
                If IsNumeric(d03_sayu) = True Then d03_sayu = SosuGaesan(d03_sayu, 8, 2)
                If IsNumeric(d03_time) = True Then d03_time = SosuGaesan(d03_time, 5, 2)
                If IsNumeric(d03_mager) = True Then d03_mager = SosuGaesan(d03_mager, 5, 2)
            ' This layout has no amount fields, so both keep the default 0 and are written as 0.
            Case "067", "068", "069"
                d03_cgrade = Trim(HMid(LineRec, 9, 7))
                d03_tgu = Trim(HMid(LineRec, 16, 5))
                d03_suga = Trim(HMid(LineRec, 21, 3))
                d03_name = Trim(HMid(LineRec, 24, 10))
                d03_sdate = Trim(HMid(LineRec, 34, 5))
                d03_edate = Trim(HMid(LineRec, 39, 4))
                V_d0301_charge = Trim(HMid(LineRec, 43, 1))
                d03_gugbun = Trim(HMid(LineRec, 44, 9))
                d03_sayu = Trim(HMid(LineRec, 53, 10))
                d03_time = Trim(HMid(LineRec, 63, 7))
                d03_saveTime = Trim(HMid(LineRec, 70, 3))
                d03_mager = Trim(HMid(LineRec, 73, 7))
                d03_bonip_sogup = Trim(HMid(LineRec, 80, 2))
                f0603_sayu = Trim(HMid(LineRec, 82, 2))
                f0603_jokumak = Trim(HMid(LineRec, 84, 2))
                f0603_reason = Trim(HMid(LineRec, 86, 8))
                f0603_bigo = Trim(HMid(LineRec, 94, 2))
                bigoitem = Trim(HMid(LineRec, 96, 1750))
                If IsNumeric(d03_sayu) = True Then d03_sayu = SosuGaesan(d03_sayu, 8, 2)
                If IsNumeric(d03_time) = True Then d03_time = SosuGaesan(d03_time, 5, 2)
                If IsNumeric(d03_mager) = True Then d03_mager = SosuGaesan(d03_mager, 5, 2)
            ' This layout has no f0603_sayu field, so jokumak follows bonip_sogup directly at 82
            ' and f0603_sayu stays empty.
            Case "065", "066"
                d03_cgrade = Trim(HMid(LineRec, 9, 7))
                d03_tgu = Trim(HMid(LineRec, 16, 5))
                d03_suga = Trim(HMid(LineRec, 21, 3))
                d03_name = Trim(HMid(LineRec, 24, 10))
                d03_sdate = Trim(HMid(LineRec, 34, 5))
                d03_edate = Trim(HMid(LineRec, 39, 4))
                V_d0301_charge = Trim(HMid(LineRec, 43, 1))
                d03_gugbun = Trim(HMid(LineRec, 44, 9))
                d03_sayu = Trim(HMid(LineRec, 53, 10))
                d03_time = Trim(HMid(LineRec, 63, 7))
                d03_saveTime = Trim(HMid(LineRec, 70, 3))
                d03_mager = Trim(HMid(LineRec, 73, 7))
                d03_bonip_sogup = Trim(HMid(LineRec, 80, 2))
                f0603_jokumak = Trim(HMid(LineRec, 82, 2))
                f0603_reason = Trim(HMid(LineRec, 84, 8))
                f0603_bigo = Trim(HMid(LineRec, 92, 2))
                bigoitem = Trim(HMid(LineRec, 94, 1750))
                If IsNumeric(d03_sayu) = True Then d03_sayu = SosuGaesan(d03_sayu, 8, 2)
                If IsNumeric(d03_time) = True Then d03_time = SosuGaesan(d03_time, 5, 2)
                If IsNumeric(d03_mager) = True Then d03_mager = SosuGaesan(d03_mager, 5, 2)
            ' This layout has neither the mager nor the jokumak field, so bonip_sogup moves up to
            ' 73 right after saveTime.
            Case "064"
                d03_cgrade = Trim(HMid(LineRec, 9, 7))
                d03_tgu = Trim(HMid(LineRec, 16, 5))
                d03_suga = Trim(HMid(LineRec, 21, 3))
                d03_name = Trim(HMid(LineRec, 24, 10))
                d03_sdate = Trim(HMid(LineRec, 34, 5))
                d03_edate = Trim(HMid(LineRec, 39, 4))
                V_d0301_charge = Trim(HMid(LineRec, 43, 1))
                d03_gugbun = Trim(HMid(LineRec, 44, 9))
                d03_sayu = Trim(HMid(LineRec, 53, 10))
                d03_time = Trim(HMid(LineRec, 63, 7))
                d03_saveTime = Trim(HMid(LineRec, 70, 3))
                d03_bonip_sogup = Trim(HMid(LineRec, 73, 2))
                f0603_sayu = Trim(HMid(LineRec, 75, 2))
                f0603_reason = Trim(HMid(LineRec, 77, 8))
                f0603_bigo = Trim(HMid(LineRec, 85, 2))
                bigoitem = Trim(HMid(LineRec, 87, 1750))
                If IsNumeric(d03_sayu) = True Then d03_sayu = SosuGaesan(d03_sayu, 8, 2)
                If IsNumeric(d03_time) = True Then d03_time = SosuGaesan(d03_time, 5, 2)
            ' Like 064 but also without f0603_sayu, so the reason field starts at 75.
            Case "062", "063"
                d03_cgrade = Trim(HMid(LineRec, 9, 7))
                d03_tgu = Trim(HMid(LineRec, 16, 5))
                d03_suga = Trim(HMid(LineRec, 21, 3))
                d03_name = Trim(HMid(LineRec, 24, 10))
                d03_sdate = Trim(HMid(LineRec, 34, 5))
                d03_edate = Trim(HMid(LineRec, 39, 4))
                V_d0301_charge = Trim(HMid(LineRec, 43, 1))
                d03_gugbun = Trim(HMid(LineRec, 44, 9))
                d03_sayu = Trim(HMid(LineRec, 53, 10))
                d03_time = Trim(HMid(LineRec, 63, 7))
                d03_saveTime = Trim(HMid(LineRec, 70, 3))
                d03_bonip_sogup = Trim(HMid(LineRec, 73, 2))
                f0603_reason = Trim(HMid(LineRec, 75, 8))
                f0603_bigo = Trim(HMid(LineRec, 83, 2))
                bigoitem = Trim(HMid(LineRec, 85, 1750))
                If IsNumeric(d03_sayu) = True Then d03_sayu = SosuGaesan(d03_sayu, 8, 2)
                If IsNumeric(d03_time) = True Then d03_time = SosuGaesan(d03_time, 5, 2)
            ' Only the common fields through the charge flag are read, then bonip_sogup at 44.
            ' gugbun, sayu, time and saveTime keep their defaults.
            Case "060", "061"
                d03_cgrade = Trim(HMid(LineRec, 9, 7))
                d03_tgu = Trim(HMid(LineRec, 16, 5))
                d03_suga = Trim(HMid(LineRec, 21, 3))
                d03_name = Trim(HMid(LineRec, 24, 10))
                d03_sdate = Trim(HMid(LineRec, 34, 5))
                d03_edate = Trim(HMid(LineRec, 39, 4))
                V_d0301_charge = Trim(HMid(LineRec, 43, 1))
                d03_bonip_sogup = Trim(HMid(LineRec, 44, 2))
                f0603_reason = Trim(HMid(LineRec, 46, 8))
                f0603_bigo = Trim(HMid(LineRec, 54, 2))
                bigoitem = Trim(HMid(LineRec, 56, 1750))
            ' Any version not matched above uses this oldest layout, including versions such as
            ' "070" or "084" that fall between listed values. The layout has no name field.
            Case Else
                d03_cgrade = Trim(HMid(LineRec, 9, 7))
                d03_tgu = Trim(HMid(LineRec, 16, 5))
                d03_suga = Trim(HMid(LineRec, 21, 3))
                d03_sdate = Trim(HMid(LineRec, 24, 5))
                d03_edate = Trim(HMid(LineRec, 29, 3))
                V_d0301_charge = Trim(HMid(LineRec, 32, 1))
                d03_bonip_sogup = Trim(HMid(LineRec, 33, 2))
                f0603_reason = Trim(HMid(LineRec, 35, 8))
                f0603_bigo = Trim(HMid(LineRec, 43, 2))
                bigoitem = Trim(HMid(LineRec, 45, 1750))
                ' The name is looked up from the second field through ChungguNORead instead of
                ' being read from the line. That is why the start date begins at 24 here rather
                ' than 34.
                d03_name = ChungguNORead(d03_cgrade)
        End Select

        ' A numeric start date is zero-padded to five digits, so "123" becomes "00123" and the
        ' same date always forms the same key below.
        If IsNumeric(d03_sdate) Then d03_sdate = Format(Val(d03_sdate), "00000")
        If IsNumeric(d03_edate) = False Then d03_edate = 0
        ' These values go into the SQL without quotes, so any non-numeric or empty value becomes 0
        ' to keep each one a valid literal. Without this, an empty field would leave a bare comma
        ' in the VALUES list.
        If IsNumeric(f0603_reason) = False Then f0603_reason = 0

        If IsNumeric(d03_sayu) = False Then d03_sayu = 0
        If IsNumeric(d03_time) = False Then d03_time = 0
        If IsNumeric(d03_saveTime) = False Then d03_saveTime = 0
        If IsNumeric(d03_mager) = False Then d03_mager = 0
        If IsNumeric(d03_boninamount) = False Then d03_boninamount = 0
        If IsNumeric(d03_bobounamount) = False Then d03_bobounamount = 0

        bigoitem = GetStr(bigoitem, 0)

        ' The group key is the concatenation of the identifying fields. When it differs from
        ' svKey, the line starts a new group, Dup restarts and svKey takes the new key.
        nn = d03_bcode & d03_cgrade & d03_tgu & d03_suga & d03_name & d03_sdate & d03_edate
        If Trim(svKey) <> Trim(nn) Then
            Dup = 0
            svKey = nn
        End If
        ' bonip_sogup is preferred, and jokumak is used only when bonip_sogup is empty. In layouts
        ' without jokumak, that leaves bScode empty too.
        bScode = d03_bonip_sogup
        If Trim(bScode) = "" Then bScode = f0603_jokumak

        ' Dup numbers the lines of one group. Three consecutive lines with the same key get 1, 2
        ' and 3, and a following line with a new key gets 1 again.
        Dup = Dup + 1
        If Dup = 1 Then
            ' SayuReSave runs once per group, on its first line, with bScode and the fixed
            ' arguments "0" and "05".
            SayuReSave("0", d03_name, d03_cgrade, d03_sdate, bScode, "05")
        End If

        ' With REPLACE INTO, a row whose primary or unique key matches an existing row overwrites
        ' that row instead of failing. Values are bound by position, so the column list and the
        ' VALUES list must be kept in the same order.
        ex = " REPLACE INTO f0603 "
        ex = ex & " ( f0603_schasu, f0603_jupnum, f0603_mcnum, f0603_chilyun, f0603_cnum, f0603_milyun, f0603_julnum, f0603_dup, f0603_gubun, f0603_sayu, f0603_jokumak, f0603_reason, f0603_bigo, "
        ex = ex & " f0603_ycode, f0603_danga, f0603_ilto, f0603_chongto, f0603_sebusayu, f0603_htoyak, f0603_mdanga, f0603_drugmargin, f0603_index, f0603_bsayu ) "
        ex = ex & " VALUES ( "
        ' Text values go through SqlText inside single quotes. The edate, Dup, reason, sayu, time,
        ' saveTime and mager values and both amounts are written as bare numbers, which is why
        ' they were defaulted to 0 above.
        ex = ex & " '" & SqlText(d03_bcode) & "', '" & SqlText(d03_cgrade) & "', '" & SqlText(d03_tgu) & "', '" & SqlText(d03_suga) & "', '" & SqlText(d03_name) & "', '" & SqlText(d03_sdate) & "', " & d03_edate & ", " & Dup & ", '" & SqlText(V_d0301_charge) & "', "
        ex = ex & " '" & SqlText(d03_bonip_sogup) & "', " & f0603_reason & ", '" & SqlText(f0603_bigo) & "', '" & SqlText(bigoitem) & "', '" & SqlText(d03_gugbun) & "', " & d03_sayu & ", " & d03_time & ", " & d03_saveTime & ", '" & SqlText(f0603_sayu) & "', "
        ex = ex & " " & d03_mager & ", " & d03_boninamount & ", " & d03_bobounamount & ", '" & SqlText(f0603_index) & "', '" & SqlText(f0603_jokumak) & "' ) "
        ' The finished statement is executed on myCon through My_EXECUTE, together with
        ' WSREC.DBDir.
        My_EXECUTE(myCon, ex, WSREC.DBDir)
    End Sub

End Class
