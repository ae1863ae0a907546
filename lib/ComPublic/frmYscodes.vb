' Stands in for the EMR's code picker ComPublic.frmYscodes.
Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms
Imports cspModCommon.modCommon

Namespace ComPublic

    ''' <summary>
    ''' Picks a fee, drug or material code. Lists the codes of the chosen tab
    ''' (all/procedure/drug/material) that match the search text (code, claim code, name) with their
    ''' price on Ymd; a double-click or Enter hands the chosen code to Public_Main (YakCodeString =
    ''' code Tab claim code Tab name Tab price, then Read_YakCode).
    ''' </summary>
    Public Class frmYscodes
        Inherits Form

        Public mUsrR As cspVarSetup.clsVarSetup.userRecord
        Public Hanbang As Boolean            ' True for the oriental medicine code tables (hys/hyj)
        Public Weibgu As String = ""
        Public Jinchal As String = ""
        Public Ymd As String = ""             ' Price date yyyyMMdd
        Public PGName As String = ""
        Public Saup As String = ""
        Public Public_Main As Object          ' Form that has YakCodeString and Read_YakCode

        Private ReadOnly tabKind As New TabControl With {.Dock = DockStyle.Top, .Height = 24}
        Private ReadOnly txtSeek As New TextBox With {.Dock = DockStyle.Top}
        Private ReadOnly lvCode As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True, .GridLines = True, .HideSelection = False, .MultiSelect = False}

        ' Tab text and ys_yakgu condition
        Private Shared ReadOnly Kinds As String()() = {
            New String() {"전체", ""}, New String() {"행위", "'1','2'"}, New String() {"약품", "'3','4','5','6'"}, New String() {"재료", "'8'"}}

        Public Sub New()
            Text = "코드 선택"
            Size = New Size(420, 600)
            For Each k In Kinds
                tabKind.TabPages.Add(k(0))
            Next
            lvCode.Columns.Add("코드", 80)
            lvCode.Columns.Add("청구코드", 80)
            lvCode.Columns.Add("명칭", 170)
            lvCode.Columns.Add("단위", 45)
            lvCode.Columns.Add("단가", 70, HorizontalAlignment.Right)
            Controls.Add(lvCode)
            Controls.Add(txtSeek)
            Controls.Add(tabKind)
            AddHandler tabKind.SelectedIndexChanged, Sub() Tab_Click()
            AddHandler txtSeek.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter Then Tab_Click()
            AddHandler lvCode.DoubleClick, Sub() CodeSelect()
            AddHandler lvCode.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter Then CodeSelect()
        End Sub

        ''' <summary>Reloads the code list for the current tab and search text.</summary>
        Public Sub Tab_Click()
            Dim ys As String = If(Hanbang, "hys", "ys"), yj As String = If(Hanbang, "hyj", "yj")
            Dim baseYmd As String = If(Trim(Ymd) = "", Format(Now, "yyyyMMdd"), Trim(Ymd))
            Dim seek As String = Trim(txtSeek.Text)
            Dim yakgu As String = Kinds(Math.Max(0, tabKind.SelectedIndex))(1)
            Dim sql As String = " SELECT y.ys_code, j.jk_ycode, j.jk_kormyung, y.ys_danwi, j.jk_bodanga FROM " & ys & " y, " & yj & " j " &
                " WHERE y.ys_code = j.ys_code AND LEFT(y.ys_code, 3) <> 'ZZZ' " &
                " AND j.jk_ymd = (SELECT MAX(k.jk_ymd) FROM " & yj & " k WHERE k.ys_code = y.ys_code AND k.jk_ymd <= @baseYmd) "
            If yakgu <> "" Then sql &= " AND y.ys_yakgu IN (" & yakgu & ") "
            If seek <> "" Then sql &= " AND (y.ys_code LIKE CONCAT(@seek, '%') OR j.jk_ycode LIKE CONCAT(@seek, '%') OR j.jk_kormyung LIKE CONCAT('%', @seek, '%')) "
            sql &= " ORDER BY y.ys_code "

            Dim dt As DataTable = My_SELECT(myCon, sql, WSREC.DBDir, New With {baseYmd, seek})
            lvCode.BeginUpdate()
            lvCode.Items.Clear()
            For Each dr As DataRow In dt.Rows
                lvCode.Items.Add(New ListViewItem(New String() {Trim(dr("ys_code") & ""), Trim(dr("jk_ycode") & ""), Trim(dr("jk_kormyung") & ""),
                                                                Trim(dr("ys_danwi") & ""), Format(Val(dr("jk_bodanga") & ""), "#,0")}))
            Next
            lvCode.EndUpdate()
            Text = If(PGName = "", "", PGName & " - ") & "코드 선택 (" & lvCode.Items.Count & "건)"
        End Sub

        Private Sub CodeSelect()
            If lvCode.SelectedItems.Count = 0 OrElse Public_Main Is Nothing Then Return
            Dim it As ListViewItem = lvCode.SelectedItems(0)
            Public_Main.YakCodeString = it.SubItems(0).Text & vbTab & it.SubItems(1).Text & vbTab & it.SubItems(2).Text & vbTab & Replace(it.SubItems(4).Text, ",", "")
            Public_Main.Read_YakCode()
        End Sub
    End Class

End Namespace
