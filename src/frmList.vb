''' <summary>
''' Grid columns (13, chart number through outpatient/inpatient) are defined only in the designer.
''' </summary>
Public Class frmList
    Dim _frmChungGu As frmChungGu
    Public MainForm As Object

    Public Sub New(frmChungGu As frmChungGu)
        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent()를 호출한 다음 초기화 코드를 추가하세요.
        _frmChungGu = frmChungGu
    End Sub

End Class
