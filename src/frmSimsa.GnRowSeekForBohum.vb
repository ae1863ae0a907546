' Maps a pair of header and detail codes to a zero-based row index in a detail grid, with one
' lookup for the general insurance layout and one for the other layout. Each lookup starts at -1
' and overwrites it with the first branch that matches, so callers must treat -1 as not found. The
' general lookup compares trimmed text exactly. The other lookup converts the detail code with
' Val, so "1" and "01" count as the same code there. The only side effect is in the general
' lookup: when it resolves detail codes 07, 08 or 09 under header 02, it calls Boibsik on the
' detail sheet.
Imports cspCalculate.clsSimsa
Imports cspChungGu.cBohumFac_Yang
Imports cspChungGu.cBohumFac_Han
Imports cspChungGu.cBohumFac_Vr
Imports cspChungGu.cFmImg_Yang
Imports cspChungGu.cFmParty_Yang
Imports cspChungGu.cFmPY_Yang
Imports cspChungGu.cFmImg_Han
Imports cspModCommon
Imports cspModComSpread
Imports cspVarSetup.VarSetup
Imports call_perinfo_common

Partial Public Class frmSimsa
    Inherits System.Windows.Forms.Form


    '보험='01'인 row 위치 point
    Private Function gnRowSeekForBohum_Yang(ByVal hCode As String, ByVal mCode As String) As Integer
        ' Returns the grid row for the general insurance layout, trimming both codes before
        ' matching. A pair not listed returns -1, the not-found result. Row 13 is never
        ' returned. From row 41 on, the header 13, 16, 17 and 18 groups sit four rows apart: 41,
        ' 45, 49, 53, 57, 61, 65.
        gnRowSeekForBohum_Yang = -1

        With Me

            ' Codes must match exactly as two-character text after trimming, so " 01" matches here
            ' but "1" falls through every branch and returns -1.
            If Trim(hCode) = "01" And Trim(mCode) = "01" Then       '기렵서비스형태
                gnRowSeekForBohum_Yang = 0

            ElseIf Trim(hCode) = "01" And Trim(mCode) = "02" Then   '도보서비스형태
                gnRowSeekForBohum_Yang = 1

            ElseIf Trim(hCode) = "01" And Trim(mCode) = "03" Then   '차량서비스형태
                gnRowSeekForBohum_Yang = 2

            ElseIf Trim(hCode) = "01" And Trim(mCode) = "04" Then   '그외서비스형태
                gnRowSeekForBohum_Yang = 3

            ElseIf Trim(hCode) = "01" And Trim(mCode) = "05" Then   '의사소통
                gnRowSeekForBohum_Yang = 4

            ElseIf Trim(hCode) = "01" And Trim(mCode) = "06" Then   '대소변유자
                gnRowSeekForBohum_Yang = 5

            ElseIf Trim(hCode) = "02" And Trim(mCode) = "01" Then   '주간보호
                gnRowSeekForBohum_Yang = 6

            ElseIf Trim(hCode) = "02" And Trim(mCode) = "02" Then   '소계
                gnRowSeekForBohum_Yang = 7

            ElseIf Trim(hCode) = "02" And Trim(mCode) = "03" Then   '체위변경
                gnRowSeekForBohum_Yang = 8

            ElseIf Trim(hCode) = "02" And Trim(mCode) = "04" Then   '자립지원
                gnRowSeekForBohum_Yang = 9

            ElseIf Trim(hCode) = "02" And Trim(mCode) = "05" Then   '이동목욕
                gnRowSeekForBohum_Yang = 10

            ElseIf Trim(hCode) = "02" And Trim(mCode) = "06" Then   '배설지원
                gnRowSeekForBohum_Yang = 11

            ElseIf Trim(hCode) = "02" And (Trim(mCode) = "07" Or Trim(mCode) = "08" Or Trim(mCode) = "09") Then   '기타서비스형태-소계
                ' Three detail codes share one subtotal row, so all of 07, 08 and 09 land on row
                ' 12.
                gnRowSeekForBohum_Yang = 12

                ' This is the only branch that acts on another form. It passes the first sheet of
                ' frmDetail_Y's sprDetail and row 12 to Boibsik, so this lookup is not a pure
                ' query for these codes.
                Boibsik(frmDetail_Y.sprDetail.Sheets(0), 12)


            ElseIf Trim(hCode) = "03" And Trim(mCode) = "01" Then   '주간보호연장
                gnRowSeekForBohum_Yang = 14

            ElseIf Trim(hCode) = "03" And Trim(mCode) = "02" Then   '목욕간호비
                gnRowSeekForBohum_Yang = 15

            ElseIf Trim(hCode) = "03" And Trim(mCode) = "03" Then   '재활서비스
                gnRowSeekForBohum_Yang = 16

            ElseIf Trim(hCode) = "04" And Trim(mCode) = "01" Then   '획득일상생활
                gnRowSeekForBohum_Yang = 17

            ElseIf Trim(hCode) = "04" And Trim(mCode) = "02" Then   '의료기관외-일상생활
                gnRowSeekForBohum_Yang = 18

            ElseIf Trim(hCode) = "04" And Trim(mCode) = "03" Then   '의료기관외-건강유지
                gnRowSeekForBohum_Yang = 19

            ElseIf Trim(hCode) = "04" And Trim(mCode) = "04" Then   '의료기관외-재활
                gnRowSeekForBohum_Yang = 20

            ElseIf Trim(hCode) = "04" And Trim(mCode) = "05" Then   '의료기관-기능회복
                gnRowSeekForBohum_Yang = 21

            ElseIf Trim(hCode) = "04" And Trim(mCode) >= "06" Then           '의료기관-기능회복-소개합계
                gnRowSeekForBohum_Yang = 22

            ElseIf Trim(hCode) = "05" And Trim(mCode) = "01" Then           '수급자
                gnRowSeekForBohum_Yang = 23


            ElseIf Trim(hCode) = "06" And Trim(mCode) = "01" Then           '등급조정금액
                gnRowSeekForBohum_Yang = 24

            ElseIf Trim(hCode) = "07" And Trim(mCode) = "01" Then           '장기요양기관-본인부담금소계
                gnRowSeekForBohum_Yang = 25

            ElseIf Trim(hCode) = "08" And (Trim(mCode) = "01" Or Trim(mCode) = "02") Then           '장기요양기관-의료비-총진료비/본인부담금
                gnRowSeekForBohum_Yang = 26
            ElseIf Trim(hCode) = "08" And Trim(mCode) = "03" Then           '장기요양기관-의료비-영수액/본인부담금
                gnRowSeekForBohum_Yang = 27

            ElseIf Trim(hCode) = "09" And Trim(mCode) = "01" Then           '장기요양기관-비급여-항목계/본인부담금
                gnRowSeekForBohum_Yang = 28

            ElseIf Trim(hCode) = "09" And Trim(mCode) = "02" Then           '장기요양기관-비급여-항목계/전액본인부담금
                gnRowSeekForBohum_Yang = 29

            ElseIf Trim(hCode) = "09" And Trim(mCode) = "03" Then           '장기요양기관-비급여-확인/본인부담금
                gnRowSeekForBohum_Yang = 30

            ElseIf Trim(hCode) = "10" And Trim(mCode) = "01" Then          '전액본인부담-복지용구/특별현금/본인계약/기타
                gnRowSeekForBohum_Yang = 31

            ElseIf Trim(hCode) = "10" And Trim(mCode) = "02" Then          '전액본인부담-가정간호
                gnRowSeekForBohum_Yang = 32

            ElseIf Trim(hCode) = "14" Then   '가산금액
                ' Header 14 ignores the detail code, so every detail value under it returns row
                ' 33.
                gnRowSeekForBohum_Yang = 33


            ElseIf Trim(hCode) = "11" And Trim(mCode) = "01" Then  '월상한대상-금액
                gnRowSeekForBohum_Yang = 34

            ElseIf Trim(hCode) = "12" And Trim(mCode) = "01" Then  '과다-기준금액
                gnRowSeekForBohum_Yang = 35

            ElseIf Trim(hCode) = "12" And Trim(mCode) = "02" Then  '과다-한도액
                gnRowSeekForBohum_Yang = 36
            ElseIf Trim(hCode) = "15" And Trim(mCode) = "01" Then  '기타금액

                gnRowSeekForBohum_Yang = 37

            ElseIf Trim(hCode) = "13" And Trim(mCode) = "01" Then           '급여비총계-장기
                gnRowSeekForBohum_Yang = 41

            ElseIf Trim(hCode) = "13" And Trim(mCode) = "02" Then           '급여비총계-요양병원법별
                gnRowSeekForBohum_Yang = 45

            ElseIf Trim(hCode) = "13" And Trim(mCode) = "03" Then           '급여비총계-감경율
                gnRowSeekForBohum_Yang = 49

            ElseIf Trim(hCode) = "13" And Trim(mCode) = "04" Then           '급여비총계-본인부담금
                gnRowSeekForBohum_Yang = 53

            ElseIf Trim(hCode) = "15" And Trim(mCode) = "01" Then           '기타금액
                gnRowSeekForBohum_Yang = 37

            ElseIf Trim(hCode) = "16" Then                                    '공제
                gnRowSeekForBohum_Yang = 57

            ElseIf Trim(hCode) = "17" Then                                    '연말정산
                gnRowSeekForBohum_Yang = 61

            ElseIf Trim(hCode) = "18" Then                                    '작성
                gnRowSeekForBohum_Yang = 65

            End If

        End With
    End Function

    ''' <summary>
    ''' Returns the grid row for the other layout. Only the header is trimmed and compared as text.
    ''' The detail code goes through Val, so "01", "1" and " 1" all select Case 1. Text that Val
    ''' reads as 0, such as "" or "AB", falls to Case Else where one exists. The optional third code
    ''' is read only for header 02 with detail 9.
    ''' </summary>
    Private Function gnRowSeekForBohum_Han(ByVal hCode As String, ByVal mCode As String, Optional ByVal omCode As String = "") As Integer
        gnRowSeekForBohum_Han = -1

        With Me
            If Trim(hCode) = "01" Then            '가.개인급여 -> 재가
                ' Any detail value other than 1 or 2, including an empty one, picks row 2. Row 3
                ' is never returned by this function.
                Select Case Val(mCode)
                    Case 1
                        gnRowSeekForBohum_Han = 0
                    Case 2
                        gnRowSeekForBohum_Han = 1
                    Case Else
                        gnRowSeekForBohum_Han = 2
                End Select

            ElseIf Trim(hCode) = "02" Then            '나.서비스 제공 기관별 통계

                ' Case Else gives row 4, the same row as detail 1, so an unknown detail code here
                ' is counted with the first row rather than reported as -1.
                Select Case Val(mCode)
                    Case 1     '재가
                        gnRowSeekForBohum_Han = 4
                    Case 2     '시설
                        gnRowSeekForBohum_Han = 5
                    Case 3     '방문목욕
                        gnRowSeekForBohum_Han = 6
                    Case 9     '서비스계
                        ' When the third argument is left at its default of "", this test fails
                        ' and row 7 is chosen. Only the exact trimmed value "95" moves the result
                        ' to row 8.
                        If Trim(omCode) = "95" Then
                            gnRowSeekForBohum_Han = 8  '감경수급자일때
                        Else
                            gnRowSeekForBohum_Han = 7
                        End If
                    Case Else
                        gnRowSeekForBohum_Han = 4
                End Select

            ElseIf Trim(hCode) = "03" Then           '다.특례

                ' There is no Case Else here, so a detail code other than 1 or 2 leaves the result
                ' at -1, the not-found result. The 16, 17 and 18 groups behave the same way for
                ' codes outside 1 to 3.
                Select Case Val(mCode)
                    Case 1    '재가
                        gnRowSeekForBohum_Han = 9
                    Case 2     '시설
                        gnRowSeekForBohum_Han = 10
                End Select

            ElseIf Trim(hCode) = "04" Then           '라.기타

                ' Details 1 to 4 take rows 11 to 14 in order, and every other value, including 0
                ' from non-numeric text, shares row 15.
                Select Case Val(mCode)
                    Case 1    '방문간호
                        gnRowSeekForBohum_Han = 11
                    Case 2     '다체센터
                        gnRowSeekForBohum_Han = 12
                    Case 3     '노인병원
                        gnRowSeekForBohum_Han = 13
                    Case 4     '요양병원 1등급
                        gnRowSeekForBohum_Han = 14
                    Case Else
                        gnRowSeekForBohum_Han = 15
                End Select

            ElseIf Trim(hCode) = "05" Then           '마.수급사현황

                ' Details 1 to 3 take rows 16 to 18, and anything else goes to row 19. Rows 20 to
                ' 25 are not produced by any branch of this function.
                Select Case Val(mCode)
                    Case 1    ' 1등급
                        gnRowSeekForBohum_Han = 16
                    Case 2
                        gnRowSeekForBohum_Han = 17
                    Case 3
                        gnRowSeekForBohum_Han = 18
                    Case Else
                        gnRowSeekForBohum_Han = 19  '감경
                End Select

            ElseIf Trim(hCode) = "16" Then           '공제
                ' Headers 16, 17 and 18 form consecutive blocks of three rows, from 26 to 34. For
                ' example, header 17 with detail "2" gives 29 + 1 = 30. Header 18 with detail "3"
                ' gives 34, the highest row this function returns.
                Select Case Val(mCode)
                    Case 1
                        gnRowSeekForBohum_Han = 26
                    Case 2
                        gnRowSeekForBohum_Han = 27
                    Case 3
                        gnRowSeekForBohum_Han = 28
                End Select

            ElseIf Trim(hCode) = "17" Then           '연말정산
                Select Case Val(mCode)
                    Case 1
                        gnRowSeekForBohum_Han = 29
                    Case 2
                        gnRowSeekForBohum_Han = 30
                    Case 3
                        gnRowSeekForBohum_Han = 31
                End Select

            ElseIf Trim(hCode) = "18" Then           '작성
                Select Case Val(mCode)
                    Case 1
                        gnRowSeekForBohum_Han = 32
                    Case 2
                        gnRowSeekForBohum_Han = 33
                    Case 3
                        gnRowSeekForBohum_Han = 34
                End Select

            End If

        End With
    End Function


End Class
