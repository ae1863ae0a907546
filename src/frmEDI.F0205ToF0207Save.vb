' Reads one fixed-width line of a claim file and stores it as a row of table f0205, f0206 or
' f0207, with one method per table. Each method takes pCHASU and pJUPNUM from the start of the
' line and asks F020VersionCheck for a layout version. It skips the line when that version is
' blank. Otherwise the version chooses the offsets of the remaining fields, and layouts without a
' DB number fetch pCNUM through ChungguNORead instead. Numeric fields that fail IsNumeric are
' forced to 0, and the row is sent as a MySQL REPLACE INTO through My_EXECUTE on the shared myCon
' connection.
Imports ComPublic.RegistryHelper
Imports cspRefInterface.EDI_INFO
Imports cspModCommon.modCommon
Imports cspDrawPrint.modPrints
Imports cspControls.CommonButton
Imports cspModels.CommonState
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Mask
Imports cspCalculate.clsCalculate
Imports cspCalculate.modCalculate
Imports cspControls
Imports cspModComSpread.modComSpread
Imports ComPublic
Imports cspModComRecord.modComRecord
Imports cspVarSetup
Imports cspRefInterface
Imports cspModels
Imports MySql.Data.MySqlClient


Partial Public Class frmEDI
    Inherits System.Windows.Forms.Form

#Region "공통함수"

    ''' <summary>
    ''' Builds one f0205 row: each field is a trimmed substring of LineRec, taken by start position
    ''' and width, then normalised before the REPLACE statement is built.
    ''' </summary>
    Private Sub F0205Save(ByVal LineRec As String)
        Dim pCHASU As String = ""
        Dim pJUPNUM As String = ""
        Dim pMCNUM As String = ""
        Dim pCHILYUN As String = ""
        Dim pCNUM As String = ""
        Dim pMILYUN As String = ""
        Dim pJULNUM As String = ""
        Dim pSUTAKKIHO As String = ""
        Dim pSUTAKKUMAK As String = ""
        Dim pCHCODE As String = ""
        Dim pBIGO As String = ""
        Dim strSql As String = ""
        Dim strNewRuleID As String = ""

        ' Every layout shares this 15-character prefix: 8 characters for pCHASU, then pJUPNUM from
        ' position 9. Positions are therefore counted from 1.
        pCHASU = Trim(HLeft(LineRec, 8))
        pJUPNUM = Trim(HMid(LineRec, 9, 7))

        strNewRuleID = F020VersionCheck(pCHASU, pJUPNUM)

        ' A blank version means no layout is known for this batch and receipt number, so the line
        ' is dropped without any database write.
        If Trim(strNewRuleID) <> "" Then
            ' Versions are compared as strings, which follows numeric order only for zero-padded
            ' three-digit codes. For example, "075" >= "060" selects the first layout, "040"
            ' selects the second, and "030" falls to Case Else.
            Select Case Trim(strNewRuleID)
                Case Is >= "060"
                    ' In this layout each start is the previous start plus its width (9+7=16,
                    ' 16+5=21, 21+3=24, 24+10=34, and so on up to 63+2=65). pBIGO takes up to 350
                    ' characters from position 65.
                    pJUPNUM = Trim(HMid(LineRec, 9, 7))   ' 접수번호
                    pMCNUM = Trim(HMid(LineRec, 16, 5))   ' 기관번호
                    pCHILYUN = Trim(HMid(LineRec, 21, 3))   ' 년월차
                    pCNUM = Trim(HMid(LineRec, 24, 10))  ' DB번호
                    pMILYUN = Trim(HMid(LineRec, 34, 5))   ' 명일차
                    pJULNUM = Trim(HMid(LineRec, 39, 4))   ' 줄번호
                    pSUTAKKIHO = Trim(HMid(LineRec, 43, 8))   ' 수탁기호
                    pSUTAKKUMAK = Trim(HMid(LineRec, 51, 12))   ' 수탁금액
                    pCHCODE = Trim(HMid(LineRec, 63, 2))    ' 처방코드(약가목표금액적용코드로사용) "00"  기본값 없음
                    pBIGO = Trim(HMid(LineRec, 65, 350))

                Case Is = "040"
                    pJUPNUM = Trim(HMid(LineRec, 9, 7))   ' 접수번호
                    pMCNUM = Trim(HMid(LineRec, 16, 5))   ' 기관번호
                    pCHILYUN = Trim(HMid(LineRec, 21, 3))   ' 차수
                    pMILYUN = Trim(HMid(LineRec, 24, 5))   ' 명일차
                    pJULNUM = Trim(HMid(LineRec, 29, 3))   ' 명세서일련번호
                    pSUTAKKIHO = Trim(HMid(LineRec, 32, 8))   ' 수탁기호
                    pSUTAKKUMAK = Trim(HMid(LineRec, 40, 12))   ' 수탁금액
                    pCHCODE = Trim(HMid(LineRec, 52, 2))  ' 처방코드(약가목표금액적용코드로사용)
                    pBIGO = Trim(HMid(LineRec, 54, 350))

                    ' The 040 layout carries no DB number, so pCNUM is looked up from the receipt
                    ' number instead of being read from the line.
                    pCNUM = ChungguNORead(pJUPNUM)
                ' The oldest layout has no pCHILYUN field, so each later field starts three
                ' positions earlier than in the 040 layout (pMILYUN at 21 instead of 24).
                Case Else
                    pJUPNUM = Trim(HMid(LineRec, 9, 7))   ' 접수번호
                    pMCNUM = Trim(HMid(LineRec, 16, 5))   ' 기관번호
                    pMILYUN = Trim(HMid(LineRec, 21, 5))   ' 명일차
                    pJULNUM = Trim(HMid(LineRec, 26, 3))   ' 명세서일련번호
                    pSUTAKKIHO = Trim(HMid(LineRec, 29, 8))   ' 수탁기호
                    pSUTAKKUMAK = Trim(HMid(LineRec, 37, 12))   ' 수탁금액
                    pCHCODE = Trim(HMid(LineRec, 49, 2))  ' 처방코드(약가목표금액적용코드로사용)
                    pBIGO = Trim(HMid(LineRec, 51, 350))

                    pCHILYUN = ""
                    pCNUM = ChungguNORead(pJUPNUM)
            End Select

            ' Numeric pMILYUN values are re-padded to five digits, so "12" and "012" are both
            ' stored as "00012". Non-numeric values are kept as read.
            If IsNumeric(pMILYUN) = True Then
                pMILYUN = Format(Val(pMILYUN), "00000")
            End If
            ' pJULNUM is quoted in the SQL, so it only needs a default: a blank or non-numeric
            ' value is stored as "0".
            If IsNumeric(pJULNUM) = False Then
                pJULNUM = 0
            End If
            ' pSUTAKKUMAK is concatenated without quotes below. A blank amount must become 0, or
            ' the VALUES list would have an empty slot and the statement would not parse.
            If IsNumeric(pSUTAKKUMAK) = False Then
                pSUTAKKUMAK = 0
            End If

            pBIGO = GetStr(pBIGO, 0)
            ' With REPLACE INTO, MySQL deletes any existing row that has the same primary or
            ' unique key before inserting. Reading the same line again therefore overwrites that
            ' row instead of raising a duplicate-key error.
            strSql = " REPLACE INTO f0205 "
            strSql &= " ( f0205_schasu, f0205_jupnum, f0205_mcnum, f0205_chilyun, f0205_cnum, f0205_milyun, f0205_julnum, f0205_sutakkiho, f0205_sutakkumak, f0205_chcode, f0205_bigo ) "
            strSql &= " VALUES ( "
            ' Text values go through SqlText and are wrapped in single quotes. Only the amount
            ' forced numeric above is appended bare.
            strSql &= " '" & SqlText(pCHASU) & "', '" & SqlText(pJUPNUM) & "', '" & SqlText(pMCNUM) & "', '" & SqlText(pCHILYUN) & "', '" & SqlText(pCNUM) & "', '" & SqlText(pMILYUN) & "', '" & SqlText(pJULNUM) & "', '" & SqlText(pSUTAKKIHO) & "', "
            strSql &= " " & pSUTAKKUMAK & ", '" & SqlText(pCHCODE) & "', '" & SqlText(pBIGO) & "' ) "

            Call My_EXECUTE(myCon, strSql, WSREC.DBDir)
        End If
    End Sub

    ''' <summary>
    ''' Builds one f0206 row using the same steps as F0205Save: read the prefix, check the version,
    ''' pick a layout, normalise, then REPLACE.
    ''' </summary>
    Private Sub F0206Save(ByVal LineRec As String)
        Dim pCHASU As String
        Dim pJUPNUM As String = ""
        Dim pMCNUM As String = ""
        Dim pCHILYUN As String = ""
        Dim pCNUM As String = ""
        Dim pMILYUN As String = ""
        Dim pGYOBU As String = ""
        Dim pJULNUM As String = ""
        Dim pDUP As String = ""
        Dim pSAYU As String = ""
        Dim pJOHAESU As String = ""
        Dim strSql As String = ""
        Dim strNewRuleID As String = ""


        pCHASU = Trim(HLeft(LineRec, 8))
        pJUPNUM = Trim(HMid(LineRec, 9, 7))

        strNewRuleID = F020VersionCheck(pCHASU, pJUPNUM)

        If Trim(strNewRuleID) <> "" Then
            Dim intDup As Integer = 0
            ' Select Case runs only the first matching clause, so clause order decides the layout.
            ' Versions "082" and above are tested first, then the listed 065 to 081 codes, then
            ' 060 to 064, then 040. Any other version, such as 030, uses the last layout.
            Select Case Trim(strNewRuleID)
                Case Is >= "082"
                    pJUPNUM = Trim(HMid(LineRec, 9, 7))   ' 접수번호
                    pMCNUM = Trim(HMid(LineRec, 16, 5))   ' 기관번호
                    pCHILYUN = Trim(HMid(LineRec, 21, 3))   ' 년월차
                    pCNUM = Trim(HMid(LineRec, 24, 10))  ' DB번호
                    pMILYUN = Trim(HMid(LineRec, 34, 5))   ' 명일차
                    ' In the 082 layout pDUP is 9 characters wide at 56. As a result, pSAYU starts
                    ' at 65 and pJOHAESU at 67, one position earlier than in the next layout.
                    pGYOBU = Trim(HMid(LineRec, 39, 13))   ' 교부번호
                    pJULNUM = Trim(HMid(LineRec, 52, 4))   ' 줄번호
                    pDUP = Trim(HMid(LineRec, 56, 9))   ' 약가목표금액
                    pSAYU = Trim(HMid(LineRec, 65, 2))   ' 약가목표금액적용코드 0~4 기본값 0
                    pJOHAESU = Trim(HMid(LineRec, 67, 1750))    ' 공백 기본값 ""
                    ' 약가목표금액은 jsRecord("dup")을 오른쪽으로부터 4번째 자리에 소숫점을 붙인다. ① 1234.5678
                    If IsNumeric(pDUP) Then pDUP = SosuGaesan(pDUP, 5, 4)

                ' In this layout the amount comes before the application code (amount at 56, code
                ' at 66). The 060 to 064 layout below reverses them, reading the code at 56 and
                ' the amount at 58.
                Case Is = "065", "066", "067", "068", "069", "080", "081"
                    pJUPNUM = Trim(HMid(LineRec, 9, 7))   ' 접수번호
                    pMCNUM = Trim(HMid(LineRec, 16, 5))   ' 기관번호
                    pCHILYUN = Trim(HMid(LineRec, 21, 3))   ' 년월차
                    pCNUM = Trim(HMid(LineRec, 24, 10))  ' DB번호
                    pMILYUN = Trim(HMid(LineRec, 34, 5))   ' 명일차
                    pGYOBU = Trim(HMid(LineRec, 39, 13))   ' 교부번호
                    pJULNUM = Trim(HMid(LineRec, 52, 4))   ' 줄번호
                    pDUP = Trim(HMid(LineRec, 56, 10))   ' 약가목표금액
                    pSAYU = Trim(HMid(LineRec, 66, 2))   ' 약가목표금액적용코드 0~4 기본값 0
                    pJOHAESU = Trim(HMid(LineRec, 68, 1750))    ' 공백 기본값 ""
                    ' 약가목표금액은 jsRecord("dup")를 오른쪽으로부터 2번째 자리에 소숫점을 붙인다.① 12345678.90
                    If IsNumeric(pDUP) Then pDUP = SosuGaesan(pDUP, 8, 2)


                Case Is = "060", "061", "062", "063", "064", "065"
                    pJUPNUM = Trim(HMid(LineRec, 9, 7))   ' 접수번호
                    pMCNUM = Trim(HMid(LineRec, 16, 5))   ' 기관번호
                    pCHILYUN = Trim(HMid(LineRec, 21, 3))   ' 년월차
                    pCNUM = Trim(HMid(LineRec, 24, 10))  ' DB번호
                    pMILYUN = Trim(HMid(LineRec, 34, 5))   ' 명일차
                    pGYOBU = Trim(HMid(LineRec, 39, 13))   ' 교부번호
                    pJULNUM = Trim(HMid(LineRec, 52, 4))   ' 줄번호
                    pSAYU = Trim(HMid(LineRec, 56, 2))   ' 약가목표금액적용코드 0~4 기본값 0
                    pDUP = Trim(HMid(LineRec, 58, 10))   ' 약가목표금액
                    pJOHAESU = Trim(HMid(LineRec, 68, 1750))    ' 공백 기본값 ""
                    ' 약가목표금액은 jsRecord("dup")를 오른쪽으로부터 2번째 자리에 소숫점을 붙인다.① 12345678.90
                    If IsNumeric(pDUP) Then pDUP = SosuGaesan(pDUP, 8, 2)

                Case Is = "040"
                    pJUPNUM = Trim(HMid(LineRec, 9, 7))   ' 접수번호
                    pMCNUM = Trim(HMid(LineRec, 16, 5))   ' 기관번호
                    pCHILYUN = Trim(HMid(LineRec, 21, 3))   ' 차수
                    pMILYUN = Trim(HMid(LineRec, 24, 5))   ' 명일차
                    pGYOBU = Trim(HMid(LineRec, 29, 13))   ' 명세서일련번호
                    pJULNUM = Trim(HMid(LineRec, 42, 4))  ' 줄번호
                    pSAYU = Trim(HMid(LineRec, 45, 2))   ' 약가목표금액적용코드
                    pDUP = Trim(HMid(LineRec, 47, 10))
                    pJOHAESU = Trim(HMid(LineRec, 57, 350))

                    ' As in F0205Save, layouts older than 060 carry no DB number, so pCNUM comes
                    ' from the receipt number.
                    pCNUM = ChungguNORead(pJUPNUM)
                    '    약가목표금액은 jsRecord("dup")를 오른쪽으로부터 2번째 자리에 소숫점을 붙인다.① 12345678.90
                    If IsNumeric(pDUP) Then pDUP = SosuGaesan(pDUP, 8, 2)

                Case Else
                    pJUPNUM = Trim(HMid(LineRec, 9, 7))   ' 접수번호
                    pMCNUM = Trim(HMid(LineRec, 16, 5))   ' 기관번호
                    pMILYUN = Trim(HMid(LineRec, 21, 5))   ' 명일차
                    pGYOBU = Trim(HMid(LineRec, 26, 13))   ' 명세서일련번호
                    pJULNUM = Trim(HMid(LineRec, 39, 4))   ' 줄번호
                    pSAYU = Trim(HMid(LineRec, 42, 2))   ' 약가목표금액적용코드(11)
                    pDUP = Trim(HMid(LineRec, 44, 10))  ' 약가목표금액(13)
                    pJOHAESU = Trim(HMid(LineRec, 54, 350))

                    ' This layout has no pCHILYUN field, so it is stored empty and the fields
                    ' after pMCNUM start three positions earlier than in the 040 layout.
                    pCHILYUN = ""
                    pCNUM = ChungguNORead(pJUPNUM)
                    If IsNumeric(pDUP) Then pDUP = SosuGaesan(pDUP, 8, 2)
            End Select
            ' Numeric pMILYUN values are padded the same way as in F0205Save, e.g. "7" becomes
            ' "00007".
            If IsNumeric(pMILYUN) = True Then
                pMILYUN = Format(Val(pMILYUN), "00000")
            End If

            If IsNumeric(pJULNUM) = False Then
                pJULNUM = 0
            End If
            ' pDUP is appended without quotes, so any blank or non-numeric value at this point,
            ' including a SosuGaesan result that is not numeric, becomes 0.
            If IsNumeric(pDUP) = False Then
                pDUP = 0
            End If

            pJOHAESU = GetStr(pJOHAESU, 0)
            strSql = " REPLACE INTO f0206 "
            strSql &= " ( f0206_schasu, f0206_jupnum, f0206_mcnum, f0206_chilyun, f0206_cnum, f0206_milyun, f0206_gyobu, f0206_julnum, f0206_dup, f0206_sayu, f0206_johaesu, f0206_bigo ) "
            strSql &= " VALUES ( "
            ' Values bind to the column list by position. intDup, which stays 0, goes to
            ' f0206_dup; the converted pDUP goes to f0206_johaesu; and pJOHAESU goes to
            ' f0206_bigo.
            strSql &= " '" & SqlText(pCHASU) & "', '" & SqlText(pJUPNUM) & "', '" & SqlText(pMCNUM) & "', '" & SqlText(pCHILYUN) & "', '" & SqlText(pCNUM) & "', '" & SqlText(pMILYUN) & "', '" & SqlText(pGYOBU) & "', '" & SqlText(pJULNUM) & "', " & intDup & ", '" & SqlText(pSAYU) & "', "
            strSql &= " " & pDUP & ", '" & SqlText(pJOHAESU) & "' ) "

            ' The statement runs on the shared myCon connection, like the other two save methods.
            Call My_EXECUTE(myCon, strSql, WSREC.DBDir)
        End If
    End Sub

    ''' ***********************************************************************
    ''' 
    ''' 청구파일에서 읽어서 F0207에 저장
    ''' 
    ''' ***********************************************************************
    Private Sub F0207Save(ByVal LineRec As String)
        ' f0207 holds per-receipt totals: apart from the five key and identifier strings, all six
        ' fields are written as bare numbers.
        Dim pCHASU As String
        Dim pJUPNUM As String = ""
        Dim pMCNUM As String = ""
        Dim pCHILYUN As String = ""
        Dim pCNUM As String = ""
        Dim pCHADLG As String = ""
        Dim pCHONGJINHAESU As String = ""
        Dim pWORKILSU As String = ""
        Dim pDOCSU As String = ""
        Dim pCHONGJINKUMAK As String = ""
        Dim pJINCHAGAMKUMAK As String = ""
        Dim strSql As String = ""
        Dim strNewRuleID As String = ""


        ' The prefix is read the same way as in the other two methods; only the version decides
        ' what follows it.
        pCHASU = Trim(HLeft(LineRec, 8))
        pJUPNUM = Trim(HMid(LineRec, 9, 7))

        strNewRuleID = F020VersionCheck(pCHASU, pJUPNUM)

        If Trim(strNewRuleID) <> "" Then
            Select Case Trim(strNewRuleID)
                ' Versions 062 and above widen pWORKILSU from 4 to 6 characters. This moves pDOCSU
                ' from 53 to 55 and both totals two positions later (57 to 59 and 67 to 69).
                Case Is >= "062"
                    pJUPNUM = Trim(HMid(LineRec, 9, 7))   ' 접수번호
                    pMCNUM = Trim(HMid(LineRec, 16, 5))   ' 기관번호
                    pCHILYUN = Trim(HMid(LineRec, 21, 3))   ' 년월차
                    pCNUM = Trim(HMid(LineRec, 24, 10))  ' DB번호
                    pCHADLG = Trim(HMid(LineRec, 34, 8))   ' 총진료비
                    pCHONGJINHAESU = Trim(HMid(LineRec, 42, 7))   ' 총진료건수
                    pWORKILSU = Trim(HMid(LineRec, 49, 6))   ' 수진자실인원수
                    pDOCSU = Trim(HMid(LineRec, 55, 4))   ' 수진자연인원
                    pCHONGJINKUMAK = Trim(HMid(LineRec, 59, 10))  ' 총요양급여비용총액
                    pJINCHAGAMKUMAK = Trim(HMid(LineRec, 69, 10))   ' 진찰료수가점수총액
                    ' 총진료비 정수 7번째 자리에 소숫점을 붙인다 ① 1234567.8910
                    ' 총진료건수 소수 1번째 자리에 소숫점 ① 1.234567
                    ' 수진자연인원 소수 2번째 자리에 소숫점 ① 12.34
                    ' 급여비용총액 금액 2번째 자리에 소숫점 ①
                    If IsNumeric(pCHADLG) Then pCHADLG = SosuGaesan(pCHADLG, 1, 7)
                    ' Only pCHADLG, pWORKILSU and pDOCSU pass through SosuGaesan. pCHONGJINHAESU
                    ' and the two totals are stored as read, apart from the zero default below.
                    If IsNumeric(pWORKILSU) Then pWORKILSU = SosuGaesan(pWORKILSU, 4, 2)
                    If IsNumeric(pDOCSU) Then pDOCSU = SosuGaesan(pDOCSU, 2, 2)

                Case Is = "060", "061"
                    pJUPNUM = Trim(HMid(LineRec, 9, 7))   ' 접수번호
                    pMCNUM = Trim(HMid(LineRec, 16, 5))   ' 기관번호
                    pCHILYUN = Trim(HMid(LineRec, 21, 3))   ' 년월차
                    pCNUM = Trim(HMid(LineRec, 24, 10))  ' DB번호
                    pCHADLG = Trim(HMid(LineRec, 34, 8))   ' 총진료비
                    pCHONGJINHAESU = Trim(HMid(LineRec, 42, 7))   ' 총진료건수
                    pWORKILSU = Trim(HMid(LineRec, 49, 4))   ' 수진자실인원수
                    pDOCSU = Trim(HMid(LineRec, 53, 4))   ' 수진자연인원
                    pCHONGJINKUMAK = Trim(HMid(LineRec, 57, 10))  ' 총요양급여비용총액
                    pJINCHAGAMKUMAK = Trim(HMid(LineRec, 67, 10))   ' 진찰료수가점수총액
                    ' 총진료비 정수 7번째 자리에 소숫점을 붙인다 ① 1234567.8910
                    ' 총진료건수 소수 1번째 자리에 소숫점 ① 1.234567
                    ' 수진자연인원 소수 2번째 자리에 소숫점 ① 12.34
                    ' 급여비용총액 금액 2번째 자리에 소숫점 ①
                    If IsNumeric(pCHADLG) Then pCHADLG = SosuGaesan(pCHADLG, 1, 7)
                    If IsNumeric(pWORKILSU) Then pWORKILSU = SosuGaesan(pWORKILSU, 4, 2)
                    If IsNumeric(pDOCSU) Then pDOCSU = SosuGaesan(pDOCSU, 2, 2)


                ' Unlike the f0205 and f0206 methods, there is no older fallback layout here. Any
                ' version below "060", such as 040, leaves without writing a row.
                Case Else
                    Exit Sub
            End Select
            ' All six measures are concatenated without quotes, so each blank or non-numeric value
            ' must become 0 for the VALUES list to stay valid.
            If IsNumeric(pCHADLG) = False Then pCHADLG = 0
            If IsNumeric(pCHONGJINHAESU) = False Then pCHONGJINHAESU = 0
            If IsNumeric(pWORKILSU) = False Then pWORKILSU = 0
            If IsNumeric(pDOCSU) = False Then pDOCSU = 0
            If IsNumeric(pCHONGJINKUMAK) = False Then pCHONGJINKUMAK = 0
            If IsNumeric(pJINCHAGAMKUMAK) = False Then pJINCHAGAMKUMAK = 0

            ' REPLACE INTO overwrites a row with a matching key, so reading the same claim line
            ' twice leaves one row.
            strSql = " REPLACE INTO f0207 "
            strSql &= " ( f0207_schasu, f0207_jupnum, f0207_mcnum, f0207_chilyun, f0207_cnum, f0207_chadlg, f0207_chongjinhaesu, f0207_workilsu, f0207_docsu, f0207_chongjinkumak, f0207_jinchagamkumak ) "
            strSql &= " VALUES ( "
            strSql &= " '" & SqlText(pCHASU) & "', '" & SqlText(pJUPNUM) & "', '" & SqlText(pMCNUM) & "', '" & SqlText(pCHILYUN) & "', '" & SqlText(pCNUM) & "', " & pCHADLG & ", " & pCHONGJINHAESU & ", " & pWORKILSU & ", "
            strSql &= " " & pDOCSU & ", " & pCHONGJINKUMAK & ", " & pJINCHAGAMKUMAK & " ) "

            ' The row is written through the same My_EXECUTE call and connection as f0205 and
            ' f0206.
            Call My_EXECUTE(myCon, strSql, WSREC.DBDir)
        End If

    End Sub

#End Region


End Class
