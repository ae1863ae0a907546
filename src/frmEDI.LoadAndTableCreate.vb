' Prepares the EDI form when it loads and runs one step when it closes. On load it first passes a
' fixed list of table names to TableExist or TableCreate against myCon and WSREC.DBDir. It then
' derives the EDI folder paths into edR from the WSREC settings and BasePath, and puts the user ID
' from cUsrR in the title. The HIRA paths are set before HIRASetup is called. The accept folder
' depends on the DDDir setting. When the form closes, SamFileRead is called.
Imports braneTec
Imports MySql.Data.MySqlClient
Imports cspModCommon.modCommon

Partial Public Class frmEDI
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Every table name is handled with the same connection, an empty second argument and
    ''' WSREC.DBDir, one call after another. Most names go to TableExist with True. f0702, f0703,
    ''' f0802, f0803, f0902, f0903 and n0202 go to TableCreate, which takes no flag.
    ''' </summary>
    Private Sub EDITableCreate()
        ''현재 디렉토리에서 테이블 존재나 체크
        Call TableExist(myCon, "", WSREC.DBDir, "ed", True)
        Call TableExist(myCon, "", WSREC.DBDir, "edsj", True)
        Call TableExist(myCon, "", WSREC.DBDir, "ediilyun", True)

        Call TableExist(myCon, "", WSREC.DBDir, "chasu", True)
        Call TableExist(myCon, "", WSREC.DBDir, "chasulist", True)

        Call TableExist(myCon, "", WSREC.DBDir, "f0101", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0102", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0103", True)

        Call TableExist(myCon, "", WSREC.DBDir, "f0201", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0202", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0203", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0204", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0205", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0206", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0207", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0208", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0209", True)

        Call TableExist(myCon, "", WSREC.DBDir, "f0601", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0602", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0603", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0604", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0605", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0606", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0607", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0608", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0611", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0612", True)

        Call TableExist(myCon, "", WSREC.DBDir, "f1101", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f1102", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f1103", True)

        Call TableExist(myCon, "", WSREC.DBDir, "f0401", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0402", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0403", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0404", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0405", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0406", True)

        Call TableExist(myCon, "", WSREC.DBDir, "f0501", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0502", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0503", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0504", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0505", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0506", True)

        Call TableExist(myCon, "", WSREC.DBDir, "f0701", True)
        ' The name order f0701 to f0705 is kept, but the middle two use TableCreate instead of
        ' TableExist. The same mix repeats for the f08, f09 and n02 groups.
        Call TableCreate(myCon, "", WSREC.DBDir, "f0702")
        Call TableCreate(myCon, "", WSREC.DBDir, "f0703")
        Call TableExist(myCon, "", WSREC.DBDir, "f0704", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0705", True)

        Call TableExist(myCon, "", WSREC.DBDir, "f0801", True)
        Call TableCreate(myCon, "", WSREC.DBDir, "f0802")
        Call TableCreate(myCon, "", WSREC.DBDir, "f0803")
        Call TableExist(myCon, "", WSREC.DBDir, "f0804", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0805", True)

        Call TableExist(myCon, "", WSREC.DBDir, "f0901", True)
        Call TableCreate(myCon, "", WSREC.DBDir, "f0902")
        Call TableCreate(myCon, "", WSREC.DBDir, "f0903")
        Call TableExist(myCon, "", WSREC.DBDir, "f0904", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f0905", True)

        Call TableExist(myCon, "", WSREC.DBDir, "f1301", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f1302", True)
        Call TableExist(myCon, "", WSREC.DBDir, "f1303", True)

        Call TableExist(myCon, "", WSREC.DBDir, "c1001", True)
        Call TableExist(myCon, "", WSREC.DBDir, "c1002", True)

        Call TableExist(myCon, "", WSREC.DBDir, "n0101", True)
        Call TableExist(myCon, "", WSREC.DBDir, "n0102", True)
        Call TableExist(myCon, "", WSREC.DBDir, "n0103", True)

        Call TableExist(myCon, "", WSREC.DBDir, "n0201", True)
        Call TableCreate(myCon, "", WSREC.DBDir, "n0202")
        Call TableExist(myCon, "", WSREC.DBDir, "n0203", True)
        Call TableExist(myCon, "", WSREC.DBDir, "n0204", True)
        Call TableExist(myCon, "", WSREC.DBDir, "n0205", True)
        Call TableExist(myCon, "", WSREC.DBDir, "n0206", True)

        Call TableExist(myCon, "", WSREC.DBDir, "n1101", True)
        Call TableExist(myCon, "", WSREC.DBDir, "n1102", True)
        Call TableExist(myCon, "", WSREC.DBDir, "n1103", True)

        Call TableExist(myCon, "", WSREC.DBDir, "n1301", True)
        Call TableExist(myCon, "", WSREC.DBDir, "n1302", True)
        Call TableExist(myCon, "", WSREC.DBDir, "n1303", True)
    End Sub

    Private Sub frmEDI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The table step runs before the path step, and the title is set last.
        Call EDITableCreate()
        Call EDIDirSeek()
        ' The title reads as the fixed caption followed by the user ID in square brackets.
        Me.lblTitle.Text = "EDI송수신작업" & " [" & cUsrR.ID & "]"
    End Sub


    Private Sub EDIDirSeek()
        With edR
            ' The KT root is the trimmed send folder with every "TR\GEN_IN\" removed. The match is
            ' case-sensitive. For example, "D:\KT\TR\GEN_IN\" becomes "D:\KT\". If the text is not
            ' found, the trimmed send folder is used unchanged.
            .KTDir = Replace(Trim(WSREC.EdiSendDir), "TR\GEN_IN\", "")
            .KTWEBDir = .KTDir & "ui\bin\"
            .KTDLLPath = .KTDir & "ui\bin\WKTITCP.DLL"
            .HIRADir = "c:\hira\ddmd\bin\"
            ' The HIRA receive folder is set on every load, whether or not the HIRA directory
            ' exists.
            .HIRAAcceptDIR = BasePath & "\HIRAEDI\RECEIVE\"
            ' Dir with vbDirectory returns an empty string when the folder is missing, so
            ' HIRASetup runs only when the folder exists. By then all the edR paths above are
            ' already filled in.
            If Dir(.HIRADir, vbDirectory) <> "" Then Call HIRASetup()
            ' UCase lets "h" match as well. Only "H" switches the accept folder to the BasePath
            ' HIRA receive folder. "Y", an empty value and any other value all use
            ' WSREC.EdiAcceptDir.
            Select Case UCase$(WSREC.DDDir)
                Case "H"
                    .EDIAcceptDIR = BasePath & "\HIRAEDI\RECEIVE\"
                Case "Y"
                    .EDIAcceptDIR = WSREC.EdiAcceptDir
                Case Else
                    .EDIAcceptDIR = WSREC.EdiAcceptDir
            End Select
        End With
    End Sub


    ''' <summary>
    ''' This runs on FormClosed, after the form has already closed, so SamFileRead cannot cancel the
    ''' close.
    ''' </summary>
    Private Sub Form_Unload(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        Call SamFileRead()
    End Sub


End Class
