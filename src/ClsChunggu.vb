' Opens the claim-work forms: ChungguStart stores the user record in the shared cUsrR, ensures the
' docilsu table, shows the claim form at the screen origin and logs the login, while the other
' subs open objection and self-report forms.
Imports cspModCommon
Imports cspVarSetup

Public Class clsChunggu

    ''' <summary>
    ''' 청구(명세서)작성
    ''' </summary>
    Public Sub ChungguStart(Optional ByVal tappPath As String = "", Optional tUsrR As clsVarSetup.userRecord = Nothing)

        cUsrR = tUsrR

        '2020-11-05 단일 테이블에서 처리
        TableCreate(myCon, "", WSREC.DBDir, "docilsu")
        Dim FORM1 As New frmChungGu With {.Location = New Point(0, 0)}
        FORM1.Show()
        cUsrR.plogAuto = LoginLogInsert(cUsrR, "청구업무")
    End Sub
    ''' <summary>
    ''' OP 및 이의신청 입력
    ''' </summary>
    Public Sub OpResimsa_Load(ByVal Gubun As String)
        Dim fobjection As New frmObjectionSinchung
        ' Only "0" selects op; any other value selects resimsa and also runs FirstSetting before
        ' the form is shown.
        If Gubun = "0" Then
            fobjection.sTbl = "op"
        Else
            fobjection.sTbl = "resimsa"
            fobjection.FirstSetting()
        End If
        fobjection.Show()
    End Sub

    Public Sub SelfSingoStart()
        '간편접수.
        Dim fSelfSingo As New frmSelfSingo
        fSelfSingo.Show()
    End Sub

End Class
