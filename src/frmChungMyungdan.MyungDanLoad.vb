' Loads a patient list into a multi-sheet grid, driven by the selections on the parent frmChungGu
' form that the constructor stores. On load, the form follows that form's inpatient option through
' a handler, which is detached again when the form closes. Both buttons run MyungDanLoad, which
' validates and normalises the parent's inputs. It then shows sheet 1 and calls IbwonList for
' inpatients, or shows sheet 0 and calls WereList otherwise.
Option Explicit On

Partial Public Class frmChungMyungdan
    Inherits System.Windows.Forms.Form

    Public WithEvents sprMyungdan As FarPoint.Win.Spread.FpSpread

    ''' <summary>
    ''' Every handler reads _frmChungGu, so the passed form must not be Nothing.
    ''' </summary>
    Public Sub New(ByVal frmChungGu As frmChungGu)
        InitializeComponent()

        _frmChungGu = frmChungGu
    End Sub
    Private Sub frmChungMyungdan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SpreadSetCursor(Me)
        Call sprMyungdanSheetVisible(0)
        ' Inpatient/outpatient follows the main screen (the eligibility button only for inpatients).
        AddHandler _frmChungGu.optIb.CheckedChanged, AddressOf weibguChanged
        ' Runs the handler once so the screen matches the parent's current option before any
        ' change event fires.
        weibguChanged(Nothing, Nothing)

        ' Each column on sheet 1 is looked up by its header name; a missing header would fail
        ' here.
        With Me.sprMyungdan.Sheets(CShort(1))
            .Columns(.Columns("유형코드").index).Visible = False
            .Columns(.Columns("주민번호").index).Visible = False
            .Columns(.Columns("최초입원일").index).Visible = False
            .Columns(.Columns("진료실").index).Visible = False
            .Columns(.Columns("산모주민번호").index).Visible = False
            .Columns(.Columns("산모이름").index).Visible = False

            ' The 자료 column is kept only when Setup4, trimmed and upper-cased, equals "Y".
            If UCase(Trim(WSREC.Setup4)) <> "Y" Then .Columns(.Columns("자료").index).Visible = False
        End With
    End Sub
    Private Sub weibguChanged(sender As Object, e As EventArgs)
        If _frmChungGu.optIb.Checked Then optIbClick() Else optWeClick()
    End Sub
    ''' <summary>
    ''' Without this removal, the parent's option button would keep a delegate to this closed form
    ''' and call into it.
    ''' </summary>
    Private Sub frmChungMyungdan_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        RemoveHandler _frmChungGu.optIb.CheckedChanged, AddressOf weibguChanged
    End Sub
    ''' <summary>
    ''' Shows only sheet Idx and hides the rest, so an out-of-range Idx hides every sheet.
    ''' chkChanged is visible only with sheet 1.
    ''' </summary>
    Private Sub sprMyungdanSheetVisible(ByVal Idx As Integer)
        Dim i As Integer

        For i = 0 To (Me.sprMyungdan.Sheets.Count - 1)
            If i = Idx Then
                Me.sprMyungdan.Sheets(CShort(i)).Visible = True
            Else
                Me.sprMyungdan.Sheets(CShort(i)).Visible = False
            End If
        Next

        Me.chkChanged.Visible = (Idx = 1)
    End Sub
    Private Sub btnMyungDanSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnMyungDanSearch.Click
        Call MyungDanLoad()
    End Sub
    Private Sub btnJaguk_Click(sender As System.Object, e As System.EventArgs) Handles btnJaguk.Click
        ' Passing True makes MyungDanLoad check the CareSeek setup values first.
        Call MyungDanLoad(True)
    End Sub
    Private Sub MyungDanLoad(Optional ByVal CareSeek As Boolean = False)
        Dim strSaup As String
        Dim strIpWon As String
        Dim strYuhyung As String
        Dim strBalDate As String
        Dim strWeek As String
        Dim strMsg As String
        Dim bolChanged As Boolean

        strSaup = Me._frmChungGu.cmbSaup.SelectedValue

        ' Stops with a message unless the parent's business selection is numeric.
        If IsNumeric(strSaup) = False Then
            Call Msg("사업자 선택이 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        strYuhyung = Me._frmChungGu.cmbYuhyung.SelectedValue
        ' Only the codes 04 to 09 pass through. Any other value, such as "03", is replaced by
        ' "10".
        Select Case Trim(strYuhyung)
            Case "04", "05", "06", "07", "08", "09"
            Case Else
                strYuhyung = "10"
        End Select

        strWeek = Me._frmChungGu.cmbWeek.SelectedValue
        strBalDate = Me._frmChungGu.dtpMonth.Text
        ' Dashes are removed from the parent's month text before it is passed on.
        strBalDate = Replace(strBalDate, "-", "")

        ' The code is "1" when the parent's optIb is checked, otherwise "2". This chooses the
        ' sheet and the list routine below.
        strIpWon = "2"
        If Me._frmChungGu.optIb.Checked Then strIpWon = "1"

        bolChanged = False
        If chkChanged.Checked Then
            bolChanged = True
        End If

        ' These setup checks apply only to a CareSeek load, and each empty value stops with its
        ' own message.
        If CareSeek Then
            If Trim(WSREC.Setup62) = "" Or Trim(WSREC.Setup63) = "" Then
                strMsg = "Server Setup(79번,80번) 의 요양기관ID와 PassWord를 입력해주세요.!!!"
                Call Msg(strMsg, MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If

            If Trim(WSREC.Setup159) = "" Then
                strMsg = "Client Setup(102번) 의 건강보험 자격확인 사용자 IP를 확인하세요.!!!"
                Call Msg(strMsg, MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
            If Trim(WSREC.Setup160) = "" Then
                strMsg = "Client Setup(103번) 의 건강보험 자격확인 사용자 주민번호를 확인하세요.!!!"
                Call Msg(strMsg, MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
        End If

        ' The buttons stay disabled while the list routine runs, so a second load cannot start.
        Call controlEnabled(False)

        Select Case Trim(strIpWon)
            Case "1"
                Call sprMyungdanSheetVisible(1)
                Call IbwonList(strSaup, strIpWon, strYuhyung, strBalDate, CareSeek, bolChanged)
            Case Else
                Call sprMyungdanSheetVisible(0)
                Call WereList(strSaup, strIpWon, strYuhyung, strBalDate, strWeek)
        End Select

        Call controlEnabled(True)
    End Sub

    Private Sub controlEnabled(ByVal nEnabled As Boolean)
        Me.btnJaguk.Enabled = nEnabled
        Me.btnMyungDanSearch.Enabled = nEnabled
        Me.btnMyungDanPrint.Enabled = nEnabled
        Me.btnExcel.Enabled = nEnabled
    End Sub
End Class
