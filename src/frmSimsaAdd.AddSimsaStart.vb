' Re-adds one claim record from the grids on this form, and returns True only when the whole
' sequence finishes. It checks the entered numbers and loads the calculation library. It then
' picks a start date and moves the grid rows into the structures held by scR. Next it deletes the
' stored record for this chasu and recalculates. Finally it writes the new gi row, its child
' tables and the chasu list entry.
Imports cspModels.cspModels
Imports cspModels.modelUtility
Imports cspModels.DataSetRowExtensions
Imports cspModels.EnumerableExtensions
Imports cspModels.ControlExtensions
Imports cspModels.GridExtensions
Imports cspModels.InputManagerExtensions
Imports cspCalculate.clsCalculate
Imports cspCalculateStructure.clsCalculateStructure
Imports cspModComSpread.modComSpread
Imports cspModCommon.modCommon
Imports cspModComRecord.modComRecord
Imports GrapeCity.Win.Spreadsheet
Imports MySql.Data.MySqlClient

Partial Public Class frmSimsaAdd
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Function addSimsaStart(Optional allCheck As Boolean = False) As Boolean
        Dim giR As New giRecord
        Dim dllSetting As Object = DllReflection("cspCalculate.dll", "clsCalculate")
        dllSetting.dllSetting(myCon, WSREC, WKSREC, UCase(deR.dbYh) = "H", False, False)
        Dim ilyun As String = Trim(txtIlyun.Text)
        Dim jupsuno As String = Trim(txtJupsuno.Text)

        If allCheck = False Then
            ' Val gives 0 for blank or non-numeric text, so "" or "abc" is rejected, while "12a"
            ' reads as 12 and passes.
            If Val(ilyun) < 1 Then
                Msg("일련번호를 입력하세요.!!", MessageBoxButtons.OK, 1, "")
                txtIlyun.Focus()
                Return False
            End If
            If Val(jupsuno) < 1 Then
                Msg("접수번호를 입력하세요.!!", MessageBoxButtons.OK, 1, "")
                txtJupsuno.Focus()
                Return False
            End If
        End If
        giR = scR.giR

        scR.Hanbang = False
        If UCase(deR.dbYh) = "H" Then '한방...
            scR.Hanbang = True
        End If

        '2024.11.12. 
        If Trim(scR.giR.Weibgu) = "2" Then
            ' When Weibgu is "2", Inymd is the start date and Chymd is only the fallback for a
            ' blank Inymd; every other Weibgu uses Chymd.
            scR.Symd = scR.giR.Inymd
            If Trim(scR.Symd) = "" Then
                scR.Symd = scR.giR.Chymd
            End If
        Else
            scR.Symd = scR.giR.Chymd
        End If


        ' Runs after Symd is chosen because the base settings are read for that date.
        scR.kbysR = dllSetting.kibonRead(scR.giR.Saup, scR.Symd, scR.giR.Yuhyung, scR.Hanbang) '2024.05.24. 

        ' This is the only step that can abort, and it does so before anything is deleted or
        ' written.
        If gsSpreadToStructures(scR.gsR) = False Then
            Return False
        End If

        gcSpreadToStructures(scR.gcR)

        gsChamgoInserts(scR.gcR, scR.gsR, scR.giR, scR.Symd) '삼사추가 항목 처리... 

        gnSpreadToStructures(scR.gnR) '경과내역을...
        ' The gn rows are sorted before the duplicate check and the reference inserts run on them.
        gnSort(deR, scR.gnR, scR.giR.Yuhyung, deR.dbVersion)
        gcGnDupCheck(scR.gcR, scR.gnR) '그레이드...영향... 2019.08.05.
        gnChamgoInserts(deR, scR.gcR, scR.gnR, scR.giR, scR.Symd) '경과내역

        'ge
        geSpreadToStructures(scR.geR)
        geChamgoInserts(scR.gcR, scR.geR, scR.giR, scR.Symd) '욕창 
        '-------------------------------------------------------------------

        '2024.11.01. 욕창, 그레이드 계산 
        patientConditionCheckOnSimsa(deR, scR, dllSetting)

        ' The old record is deleted first so the rows inserted below replace it; those inserts run
        ' outside this transaction.
        Transaction(myCon, Sub()
                               dataDeleteOne(deR.dbGDbName, deR.dbJDbName, deR.dbAFile, deR.dbYm, scR.giR.Week, scR.giR.Saup, scR.giR.Weibgu,
                                             scR.giR.Chart, scR.giR.Yuhyung, scR.giR.Inymd, scR.giR.Ibymd, scR.giR.Chymd, True, scR.giR.ackGubun,
                                             scR.giR.Dup, True, scR.giR.Etc1, scR.giR.itVcode, scR.giR.itSanghae)
                           End Sub) '해당차수 삭제... 2019.03.27.
        ' Totals are cleared so the recalculation starts from zero.
        scR.totR.Initialize()

        bonCalculateReadyOnSimsa(deR, scR, dllSetting) '급여계산후 삼사추가항목에 대한 급여계산...
        bonCalculateOnSimsaAdd(scR)

        '물리치료가 아닐때 2023.01.25
        If Trim(scR.giR.Yuhyung) <> "08" Then
            ' Ilsu is kept only for Yuhyung "08". For example, with Ilsu 5 and toyakIlsu 3, Kigan
            ' is 8 for "08" and 3 otherwise.
            scR.giR.Ilsu = 0
        End If

        scR.giR.Kigan = scR.giR.Ilsu + scR.toyakIlsu
        ' The previous numbers are kept in beforeIlyun, prevJupsuNO and Etc3, and the new record
        ' gets blank Ilyun, Jupsuno and Sayu.
        scR.giR.beforeIlyun = ilyun '수정전접수시를 위해...
        scR.giR.prevJupsuNO = jupsuno '수정전접수시...
        scR.giR.Etc3 = jupsuno
        scR.giR.Ilyun = ""
        scR.giR.Jupsuno = ""
        scR.giR.Sayu = ""
        ' Tests the record assigned from scR.giR before the recalculation.
        If giR.Daebulkum > 0 Then
            scR.giR.Daebulkum = scR.giR.Bon
        End If
        scR.giR.okChk = "1"

        '비급여 반영하지 않으므로./
        scR.giR.Dup = maxGiDupSeek(scR.giR, deR.dbAFile, deR.dbGDbName)
        ' Dup is set just before this insert, and the child tables below take the same scR.giR.
        giInsertTable(scR.giR, deR.dbAFile, deR.dbGDbName) '최종 gi_name 등록

        ' Built with the last argument False for the add case, then inserted together with the
        ' child tables.
        scR.gtR = gtStructureSetting(deR, scR.giR, deR.dbYm, deR.dbChunggu, False) '추가인 경우.
        gtInsertTable(scR.gtR, scR.giR, deR.dbAFile, deR.dbGDbName, deR.dbVersion)
        gsStructuresToTable(scR.gsR, scR.giR, deR.dbAFile, deR.dbGDbName)
        gcStructuresToTable(scR.gcR, scR.giR, deR.dbAFile, deR.dbGDbName)
        gnStructuresToTable(scR.gnR, scR.giR, deR.dbAFile, deR.dbGDbName)
        geStructuresToTable(scR.geR, scR.giR, deR.dbAFile, deR.dbGDbName)
        gyStructuresToTable(scR.gyR, scR.giR, deR.dbAFile, deR.dbGDbName)

        chasuListTableInsert(deR.dbYh, deR.dbSaup, deR.dbYm, deR.dbWeibgu, deR.dbSde, deR.dbGubun, deR.dbChasu, scR.giR.Yuhyung, deR.dbWeek,
                             deR.dbChunggu, deR.dbSymd, deR.dbEymd, "", deR.dbAChasu, True, False) '차수리스트...

        dllSetting = Nothing
        Return True
    End Function

End Class
