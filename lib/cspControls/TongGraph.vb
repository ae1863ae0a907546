Imports System.Drawing
Imports System.Windows.Forms

Namespace cspControls

    ''' <summary>
    ''' Graph option bar of the statistics screens: graph check, group combo (room/month-year), name
    ''' combo, value check list, top count and graph kind. The chosen value goes out as the event's
    ''' sender; the screen draws the graph.
    ''' </summary>
    Public Class TongGraph
        Inherits UserControl

        ''' <summary>
        ''' Raised from CheckedChanged, so it also fires when the SharedChkChecked setter or
        ''' chkGraphVisible(False) changes the check, not only on a click.
        ''' </summary>
        Public Event chkGraphChecked(sender As Object, e As EventArgs)        ' sender = checked (Boolean)
        ''' <summary>
        ''' Raised only from SelectionChangeCommitted, that is when the user picks a list item;
        ''' SetCmbGubunTxt, SharedCmbGubun and typed text do not raise it.
        ''' </summary>
        Public Event cmbGubunSelect(sender As Object, e As EventArgs)         ' sender = chosen group text
        ''' <summary>
        ''' Same rule as the group combo: SetCmbTxt and SharedCmbTxt change the text without raising
        ''' it.
        ''' </summary>
        Public Event cmbGraphMyungSelect(sender As Object, e As EventArgs)    ' sender = chosen name text
        ''' <summary>
        ''' The array joins the Values of every checked line in list order, so two lines sharing a
        ''' name send it twice; an empty array means nothing is checked or the checked lines carry
        ''' no names.
        ''' </summary>
        Public Event cmkGraphValueCheckList(sender As Object, e As EventArgs) ' sender = checked value names (String())
        ''' <summary>
        ''' cmbOption is a DropDownList, so the sender is one of the items given to
        ''' cmbOptionItemAdd; SetCmbOptionTxt and SharedCmbOptionTxt do not raise it.
        ''' </summary>
        Public Event cmbOptionSeries(sender As Object, e As EventArgs)        ' sender = graph kind text
        ''' <summary>
        ''' Fires on each Enter press with the raw text, which is not checked for being a number and
        ''' may be empty.
        ''' </summary>
        Public Event KeyDownValue(sender As Object)                           ' sender = top count text (Enter)

        ''' <summary>
        ''' Placeholder shown on the value button whenever no line is checked; cmkValueItemClear and
        ''' an empty SharedCmkTxt put it back.
        ''' </summary>
        Private Const CmkEmpty As String = "값 선택"
        ''' <summary>
        ''' The default layout is two rows in the 384 x 56 area set in New: check and the group and
        ''' kind combos on the first, name combo, value button and top count panel on the second.
        ''' </summary>
        Private ReadOnly chkGraph As New CheckBox With {.Text = "그래프", .Location = New Point(3, 3), .Size = New Size(72, 22)}
        Private ReadOnly cmbGubun As New ComboBox With {.Location = New Point(81, 1), .Size = New Size(123, 21)}
        Private ReadOnly cmbOption As New ComboBox With {.Location = New Point(208, 1), .Size = New Size(120, 21), .DropDownStyle = ComboBoxStyle.DropDownList}
        Private ReadOnly cmbMyung As New ComboBox With {.Location = New Point(3, 29), .Size = New Size(123, 21)}
        ''' <summary>
        ''' A plain button acts as the drop-down header: clicking it opens dropValue, and its text
        ''' shows the checked line texts joined by commas.
        ''' </summary>
        Private ReadOnly cmkValue As New Button With {.Location = New Point(129, 29), .Size = New Size(120, 22), .Text = CmkEmpty, .TextAlign = ContentAlignment.MiddleLeft}
        Private ReadOnly lstValue As New CheckedListBox With {.CheckOnClick = True, .BorderStyle = BorderStyle.None, .Size = New Size(160, 120)}
        ''' <summary>
        ''' AutoSize off keeps the drop-down 4 pixels wider and taller than the 160 x 120 list it
        ''' hosts.
        ''' </summary>
        Private ReadOnly dropValue As New ToolStripDropDown With {.AutoSize = False, .Size = New Size(164, 124)}
        Private ReadOnly pnlTxt As New Panel With {.Location = New Point(251, 27), .Size = New Size(130, 26)}
        Private ReadOnly txtValue As New TextBox With {.Location = New Point(38, 2), .Size = New Size(50, 21), .TextAlign = HorizontalAlignment.Right}

        Public Sub New()
            Size = New Size(384, 56)
            pnlTxt.Controls.Add(New Label With {.Text = "상위", .Location = New Point(2, 6), .AutoSize = True})
            pnlTxt.Controls.Add(txtValue)
            pnlTxt.Controls.Add(New Label With {.Text = "건", .Location = New Point(92, 6), .AutoSize = True})
            ' The host wraps the list so a ToolStripDropDown can show it; AutoSize off with the
            ' list's own size keeps the host from resizing it.
            dropValue.Items.Add(New ToolStripControlHost(lstValue) With {.AutoSize = False, .Size = lstValue.Size})
            ' lstValue and dropValue are not added here, so the list is seen only while the
            ' drop-down is open; the top count box and its two labels sit in pnlTxt so they move
            ' and hide together.
            Controls.AddRange(New Control() {chkGraph, cmbGubun, cmbOption, cmbMyung, cmkValue, pnlTxt})

            AddHandler chkGraph.CheckedChanged, Sub() RaiseEvent chkGraphChecked(chkGraph.Checked, EventArgs.Empty)
            AddHandler cmbGubun.SelectionChangeCommitted, Sub() RaiseEvent cmbGubunSelect(CStr(cmbGubun.SelectedItem), EventArgs.Empty)
            AddHandler cmbMyung.SelectionChangeCommitted, Sub() RaiseEvent cmbGraphMyungSelect(CStr(cmbMyung.SelectedItem), EventArgs.Empty)
            AddHandler cmbOption.SelectionChangeCommitted, Sub() RaiseEvent cmbOptionSeries(CStr(cmbOption.SelectedItem), EventArgs.Empty)
            ' The offset (0, button height) opens the drop-down just under the button's
            ' bottom-left corner.
            AddHandler cmkValue.Click, Sub() dropValue.Show(cmkValue, 0, cmkValue.Height)
            AddHandler lstValue.ItemCheck, AddressOf lstValue_ItemCheck
            AddHandler txtValue.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter Then RaiseEvent KeyDownValue(txtValue.Text)
        End Sub

        ' One line of the value list: its text and the value names it passes when checked
        Private Class ValueItem
            Public Text As String
            Public Values As String()
            ''' <summary>
            ''' CheckedListBox shows an item through ToString, so each line displays its Text while
            ''' Values stay hidden.
            ''' </summary>
            Public Overrides Function ToString() As String
                Return Text
            End Function
        End Class

        ''' <summary>
        ''' Example: lines A {a1, a2} checked and B {b} unchecked; checking B gives index 1 its new
        ''' state, so the button reads "A,B" and the event carries {a1, a2, b}.
        ''' </summary>
        Private Sub lstValue_ItemCheck(sender As Object, e As ItemCheckEventArgs)
            ' ItemCheck comes before the check changes, so the list is built with the new state
            Dim names As New List(Of String), texts As New List(Of String)
            For i As Integer = 0 To lstValue.Items.Count - 1
                Dim isOn As Boolean = If(i = e.Index, e.NewValue = CheckState.Checked, lstValue.GetItemChecked(i))
                If isOn Then
                    ' DirectCast expects every item to be a ValueItem, which holds while items
                    ' come only from cmkGraphItemAdd.
                    Dim it As ValueItem = DirectCast(lstValue.Items(i), ValueItem)
                    texts.Add(it.Text)
                    names.AddRange(it.Values)
                End If
            Next
            cmkValue.Text = If(texts.Count = 0, CmkEmpty, String.Join(",", texts))
            RaiseEvent cmkGraphValueCheckList(names.ToArray(), EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Shows or hides the top count box, name combo, value list, graph kind and group combo.
        ''' </summary>
        Public Sub SetDesignVisible(ctl As TongGraph, txtVisible As Boolean, myungVisible As Boolean, valueVisible As Boolean,
                                    optionVisible As Boolean, gubunVisible As Boolean)
            ' Sets the parts of ctl, which need not be this instance.
            ctl.pnlTxt.Visible = txtVisible
            ctl.cmbMyung.Visible = myungVisible
            ctl.cmkValue.Visible = valueVisible
            ctl.cmbOption.Visible = optionVisible
            ctl.cmbGubun.Visible = gubunVisible
        End Sub

        ''' <summary>Shows or hides the graph check. Hiding it also unchecks it.</summary>
        Public Sub chkGraphVisible(visible As Boolean)
            chkGraph.Visible = visible
            ' Unchecking raises CheckedChanged, so a checked graph box sends
            ' chkGraphChecked(False) when it is hidden.
            If Not visible Then chkGraph.Checked = False
        End Sub

        Public Sub SetCmkLocation(x As Integer, y As Integer)
            cmkValue.Location = New Point(x, y)
        End Sub

        Public Sub SetpnlTxt(x As Integer, y As Integer)
            pnlTxt.Location = New Point(x, y)
        End Sub

        Public Sub SetCmbOptionSeriesLocation(x As Integer, y As Integer)
            cmbOption.Location = New Point(x, y)
        End Sub

        ' ---- Group combo ----
        Public Sub cmbGubunItemAdd(items As String())
            ' Clear then AddRange, so each call replaces the list rather than adding to it, unlike
            ' cmbGraphItemsAdd for the name combo.
            cmbGubun.Items.Clear()
            cmbGubun.Items.AddRange(items)
        End Sub

        Public Sub SetCmbGubunTxt(text As String)
            ' Clearing the selection first lets a text that matches no item still be shown; no
            ' commit happens, so cmbGubunSelect is not raised.
            cmbGubun.SelectedIndex = -1
            cmbGubun.Text = text
        End Sub

        Public Function GetCmbGubunTxt() As String
            Return cmbGubun.Text
        End Function

        Public Function GetCmbGubunVisible() As Boolean
            Return cmbGubun.Visible
        End Function

        ' ---- Name combo ----
        Public Sub cmbMyungItemClear()
            cmbMyung.Items.Clear()
        End Sub

        Public Sub cmbGraphItemsAdd(items As String())
            ' Appends without clearing, so several arrays can be added in turn after one
            ' cmbMyungItemClear.
            cmbMyung.Items.AddRange(items)
        End Sub

        Public Sub SetCmbTxt(text As String)
            cmbMyung.SelectedIndex = -1
            cmbMyung.Text = text
        End Sub

        Public Function GetCmbTXT() As String
            Return cmbMyung.Text
        End Function

        ' ---- Value check list ----
        Public Sub cmkGraphItemAdd(text As String, ParamArray values As String())
            ' Lines are matched by Text: adding a text already listed is ignored and the first
            ' line's Values are kept.
            For Each it As ValueItem In lstValue.Items
                If it.Text = text Then Return
            Next
            lstValue.Items.Add(New ValueItem With {.Text = text, .Values = values})
        End Sub

        Public Sub cmkValueItemClear()
            ' Clearing raises no ItemCheck, so no cmkGraphValueCheckList event is sent and the
            ' button text is reset here by hand.
            lstValue.Items.Clear()
            cmkValue.Text = CmkEmpty
        End Sub

        Public Function GetCmkTxt() As String
            Return cmkValue.Text
        End Function

        ' ---- Graph kind ----
        Public Sub cmbOptionItemAdd(ParamArray items As String())
            cmbOption.Items.Clear()
            cmbOption.Items.AddRange(items)
        End Sub

        Public Sub SetCmbOptionTxt(text As String)
            ' A DropDownList takes no typed text, so the matching item is selected instead; this
            ' raises no cmbOptionSeries.
            cmbOption.SelectedItem = text
        End Sub

        ' ---- Top count ----
        Public Function GetTxt() As String
            Return txtValue.Text
        End Function

        ' ---- Initial state set by the designer ----
        Public Property SharedChkChecked As Boolean
            Get
                Return chkGraph.Checked
            End Get
            Set(value As Boolean)
                chkGraph.Checked = value
            End Set
        End Property

        Public Property SharedCmbGubun As String
            Get
                Return cmbGubun.Text
            End Get
            Set(value As String)
                cmbGubun.Text = value
            End Set
        End Property

        Public Property SharedCmbGubunVisible As Boolean
            Get
                Return cmbGubun.Visible
            End Get
            Set(value As Boolean)
                cmbGubun.Visible = value
            End Set
        End Property

        Public Property SharedCmbOptionTxt As String
            Get
                Return cmbOption.Text
            End Get
            Set(value As String)
                cmbOption.SelectedItem = value
            End Set
        End Property

        Public Property SharedCmbOptionVisible As Boolean
            Get
                Return cmbOption.Visible
            End Get
            Set(value As Boolean)
                cmbOption.Visible = value
            End Set
        End Property

        Public Property SharedCmbTxt As String
            Get
                Return cmbMyung.Text
            End Get
            Set(value As String)
                cmbMyung.Text = value
            End Set
        End Property

        Public Property SharedCmkTxt As String
            Get
                Return cmkValue.Text
            End Get
            Set(value As String)
                ' Only the button text changes; the check marks in the list stay as they are, so
                ' the two can differ until the next check.
                cmkValue.Text = If(value = "", CmkEmpty, value)
            End Set
        End Property

        Public Property SharedCmkVisible As Boolean
            Get
                Return cmkValue.Visible
            End Get
            Set(value As Boolean)
                cmkValue.Visible = value
            End Set
        End Property

        Public Property SharedTxt As String
            Get
                Return txtValue.Text
            End Get
            Set(value As String)
                txtValue.Text = value
            End Set
        End Property
    End Class

End Namespace
