' Validates a care record and submits its messages through clsCareObject, using the shared myCon
' connection and WSREC setup values. Message4InRead fills CareR. Then CareR.Gubun decides the
' path: "0" or "2" sends message 3 directly, while "1" sends message 5, saves and rereads CareR,
' and then sends message 3. The function returns False at the first failed read, check or send.
Option Strict Off
Option Explicit On

Imports braneTec
Imports MySql.Data.MySqlClient
Imports ComPublic.CommandLog
Imports cspModCommon.modCommon


Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' CareR is ByRef, so the caller sees the fields loaded by Message4InRead and any refresh after
    ''' Message4InSave. With notAdmission True, the function returns after the read alone.
    ''' </summary>
    Function Message4InAdmission(ByRef CareR As cspCalculateStructure.clsCalculateStructure.message4InRecord, ByVal Yoyangkiho As String, Optional ByVal notAdmission As Boolean = False) As Boolean
        Message4InAdmission = False
        Dim chkRec As Boolean
        Dim CalDate As String
        Dim Gubun As String
        '입원료만 청구라서 내역을 다시 계산해야함 손으로 입력된 데이타에 주제부터

        chkRec = Message4InRead(CareR)
        ' The result is still False from the line above, so a failed read returns False.
        If chkRec = False Then Exit Function

        If notAdmission = True Then
            Message4InAdmission = True
            Exit Function
        End If

        CalDate = Format(Date.Today, "yyyyMMdd")

        ' An Auto of 0 counts as no record, so the user is asked to search again.
        If CareR.Auto = 0 Then
            Msg(CareR.Suname & "님의 의료급여 진료확인리스트가 없습니다.!!" & vbCrLf & "재 검색해 주세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Function
        End If

        If Trim(CareR.skCode) = "" Then
            Msg("의료급여 환자는 주상병코드를 입력해야합니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Function
        End If

        Gubun = Trim(CareR.Gubun)
        ' A Gubun other than "0", "1" or "2" sends nothing but still reaches the True result at
        ' the end.
        If Gubun = "0" Or Gubun = "2" Then
            If clsCareObject.SendMessage3In(myCon, Trim(WSREC.Setup158), CareR.Auto, CareR.Saup, CareR.Weibgu, CareR.Chart, CareR.Yuhyung, CareR.Ibymd, CareR.Chymd, CareR.Teymd, CareR.Jabo, CalDate, Yoyangkiho, CareR.Jumin, CareR.Suname, CareR.Ilsu, CareR.toyakIlsu, CareR.bonKumak, CareR.dmdKumak, CareR.chungKumak, CareR.skCode, CareR.disNumber, Trim(WSREC.Setup159), Trim(WSREC.Setup160), Trim(WSREC.Setup62), Trim(WSREC.Setup63), CareR.admNumber, , , CareR.Kwamok, CareR.inGubun, CareR.GyobuYN, CareR.admProgram) = False Then
                Exit Function
            End If
        ElseIf Gubun = "1" Then
            ' 자격변동 및 상병 조회 5
            If CareR.Ilsu = CareR.admIlsu And CareR.toyakIlsu = CareR.admToyakIlsu And Trim(CareR.skCode) = Trim(CareR.admskCode) Then
                Message4InAdmission = True
                Exit Function
            End If

            If clsCareObject.SendMessage5In(myCon, Trim(WSREC.Setup158), CareR.Auto, CareR.Chymd, CareR.admNumber, Yoyangkiho, CareR.Jumin, CareR.Suname, Trim(WSREC.Setup159), Trim(WSREC.Setup160), Trim(WSREC.Setup62), Trim(WSREC.Setup63)) = False Then
                Exit Function
            End If

            ' Message 3 below then uses the record as saved and reread after message 5; neither
            ' return value is checked.
            Message4InSave(CareR)
            Message4InRead(CareR)

            If clsCareObject.SendMessage3In(myCon, Trim(WSREC.Setup158), CareR.Auto, CareR.Saup, CareR.Weibgu, CareR.Chart, CareR.Yuhyung, CareR.Ibymd, CareR.Chymd, CareR.Teymd, CareR.Jabo, CalDate, Yoyangkiho, CareR.Jumin, CareR.Suname, CareR.Ilsu, CareR.toyakIlsu, CareR.bonKumak, CareR.dmdKumak, CareR.chungKumak, CareR.skCode, CareR.disNumber, Trim(WSREC.Setup159), Trim(WSREC.Setup160), Trim(WSREC.Setup62), Trim(WSREC.Setup63), CareR.admNumber, , , CareR.Kwamok, CareR.inGubun, CareR.GyobuYN, CareR.admProgram) = False Then
                Exit Function
            End If
        End If
        Message4InAdmission = True
    End Function

End Class
