' Builds one summary record (gtRecord) from one detail record (giRecord) and returns it. Week,
' section and the amount fields are copied straight across, while the days, period and money
' figures go into exactly one of five category groups chosen by ackGubun, with that group's count
' set to 1. Diagnosis figures are copied only for Yuhyung below "05" with dbYm before "20151201".
' When dbBowanCheck is also set, the doctor count, days and chajisu are read from the gt table's
' Sutak "40" row for the same Saup, Weibgu and Saupkiho.
Imports braneTec.modChunggu
Imports cspModCommon

Partial Module modCheck
    Public Function gtStructureSetting(ByRef odeR As DBEntri, giR As cspCalculateStructure.clsCalculateStructure.giRecord, dbYm As String, dbChunggu As String, dbBowanCheck As Boolean) As cspCalculateStructure.clsCalculateStructure.gtRecord
        Dim Note As String
        Dim gRS As DataTable
        Dim gtR As cspCalculateStructure.clsCalculateStructure.gtRecord

        ' Initialize runs before any assignment, so every field not set below keeps whatever value
        ' it gives.
        gtR.Initialize()

        gtR.Week = giR.Week
        gtR.Section = giR.Section

        ' A Sutak beginning with "4", such as "40", stores Saupkiho "0". The query further down
        ' then matches on this stored value rather than on giR.Saupkiho.
        If Left(giR.Sutak, 1) = "4" Then gtR.Saupkiho = "0" Else gtR.Saupkiho = giR.Saupkiho
        ' Values other than "1", "3", "4" and "5", including an empty string, fall into the yul
        ' group.
        Select Case giR.ackGubun
            Case "1"    '내원
                gtR.noonToyak = giR.Kigan
                gtR.noonIlsu = giR.Ilsu
                gtR.noonCnt = 1

                gtR.noonChong = giR.Chong
                gtR.noonBon = giR.Bon
                gtR.noonChung = giR.Chung
                gtR.noonKikum = giR.Jangkikum
            Case "3"    '액취
                gtR.aekToyak = giR.Kigan
                gtR.aekIlsu = giR.Ilsu
                gtR.aekCnt = 1

                gtR.aekChong = giR.Chong
                gtR.aekBon = giR.Bon
                gtR.aekChung = giR.Chung
                gtR.aekKikum = giR.Jangkikum
            Case "4"    'old
                gtR.oldToyak = giR.Kigan
                gtR.oldIlsu = giR.Ilsu
                gtR.oldCnt = 1

                gtR.oldChong = giR.Chong
                gtR.oldBon = giR.Bon
                gtR.oldChung = giR.Chung
                gtR.oldKikum = giR.Jangkikum
            Case "5"    'san
                gtR.sanToyak = giR.Kigan
                gtR.sanIlsu = giR.Ilsu
                gtR.sanCnt = 1

                gtR.sanChong = giR.Chong
                gtR.sanBon = giR.Bon
                gtR.sanChung = giR.Chung
                gtR.sanKikum = giR.Jangkikum
            Case Else      '요양인 경우
                gtR.yulToyak = giR.Kigan
                gtR.yulIlsu = giR.Ilsu
                gtR.yulCnt = 1

                gtR.yulChong = giR.Chong
                gtR.yulBon = giR.Bon
                gtR.yulChung = giR.Chung
                gtR.yulKikum = giR.Jangkikum
        End Select

        ' Sang is filled only for Yuhyung "04".
        If Trim(giR.Yuhyung) = "04" Then gtR.Sang = giR.Daebulkum

        gtR.chongKumak = giR.chongKumak
        gtR.bChung = giR.bChung
        gtR.bChong = giR.bChong
        gtR.aChong = giR.aChong
        gtR.Jiwon = giR.Jiwon

        gtR.aChongKumak = giR.achongKumak
        gtR.bhBonKumak = giR.bhbonKumak

        gtR.pChongKumak = giR.pChongKumak
        gtR.pBonKumak = giR.pBonKumak
        gtR.pChungKumak = giR.pChungKumak
        gtR.pbChungKumak = giR.pbChungKumak

        ' Both tests compare strings. "04" passes and "05" fails, and a six-character "201512"
        ' also passes because a prefix sorts before the longer string.
        If Trim(giR.Yuhyung) < "05" And
            Trim(dbYm) < "20151201" Then
            gtR.jinHaesu = giR.jinchalHaesu
            gtR.jinChong = giR.jinChongkum
            gtR.disJinHaesu = giR.disJinchalHaesu
            gtR.disJinChong = giR.disJinChongkum
        End If

        gtR.Chunggu = Trim(dbChunggu)

        '2021-07-06 인원집계
        If dbBowanCheck = True And
               Trim(giR.Yuhyung) < "05" And
                Trim(dbYm) < "20151201" Then
            Note = " SELECT gt_doctorcnt, gt_sililsu, gt_chongilsu, gt_dayhaesu, gt_chajisu, gt_chachung, gt_jinhaesu, gt_jinchong  "
            ' The table name is formed from dbOFile. Backslashes and single quotes in each value
            ' are doubled so the value stays inside its quotes.
            Note = Note & " FROM gt" & odeR.dbOFile & " "
            Note = Note & " WHERE gt_saup = '" & Replace(Replace(giR.Saup, "\", "\\"), "'", "''") & "' "
            Note = Note & " AND gt_weibgu = '" & Replace(Replace(giR.Weibgu, "\", "\\"), "'", "''") & "' "
            Note = Note & " AND gt_sutak = '40' "
            Note = Note & " AND gt_saupkiho = '" & Replace(Replace(gtR.Saupkiho, "\", "\\"), "'", "''") & "' "

            gRS = My_SELECT(myCon, Note, odeR.dbGDbName)

            ' Only the first row is read. With no rows, the three fields keep their initialized
            ' values.
            If gRS.Rows.Count > 0 Then
                gtR.doctorCnt = gRS.Rows(0)("gt_doctorcnt")
                gtR.silIlsu = gRS.Rows(0)("gt_sililsu")
                gtR.chaJisu = gRS.Rows(0)("gt_chajisu")
            End If
            gRS = Nothing
        End If

        Return gtR
    End Function
End Module
