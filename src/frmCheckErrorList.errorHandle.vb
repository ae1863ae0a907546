Option Strict Off
Option Explicit On

Imports cspModCommon.modCommon

Partial Public Class frmCheckErrorList

    ''' <summary>
    ''' A double-click on an error line searches that patient again: clears the patient's errors,
    ''' searches, writes the new errors and reloads the list.
    ''' </summary>
    Private Sub errorHandle(ByVal etR As errorTableRecord)
        If MsgBox(etR.Chart & " " & etR.Suname & " 환자를 다시 검색하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        errorMessageSetting(deR.eclR)
        gTableCheck(deR, deR.dbGFile)
        deR.elR.Initialize()
        My_EXECUTE(myCon, " DELETE FROM " & deR.errorTable & " WHERE err_saup = @Saup AND err_weibgu = @Weibgu AND err_chart = @Chart AND err_yuhyung = @Yuhyung ",
                   "test", New With {etR.Saup, etR.Weibgu, etR.Chart, etR.Yuhyung})
        If Not oneChartCheck(deR, cclRecordSetting(etR), False, _frmCheck, False) Then
            erorrTableInsert(deR.errorTable, deR.elR)
        End If
        listLoad()
    End Sub

End Class
