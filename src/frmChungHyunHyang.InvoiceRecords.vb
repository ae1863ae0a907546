' Declares two private structures that the form uses to hold invoice data: an invoice header
' record whose ikR array carries amount records of the invoiceKumakRecord type. Each structure has
' an Initialize method that resets its values, and ikR and jinryoBunya remain Nothing until
' Initialize sizes them.
Imports ComPublic
Imports cspControls.clsInterface
Imports cspModels
Imports cspModels.clsSystem
Imports cspModels.clsReceipt
Imports cspModels.clsUserChair
Imports cspModels.clsLabSubcode
Imports cspModComRecord
Imports cspModCommon.CommonVar
Imports DevComponents.DotNetBar.Controls
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports cspVarSetup
Imports cspCalculate
Imports cspModComSpread
Imports FarPoint.Win.Spread.CellType
Imports cspCalculateStructure
Imports cspRefInterface.clsRefCalculate
Imports cspDrawPrint


Partial Public Class frmChungHyunHyang
	Inherits DevComponents.DotNetBar.OfficeForm

	Private Partial Structure invoiceKumakRecord

		''' <summary>
		''' Sets the listed text fields to empty strings and the counts and amounts to zero, so a
		''' reused record carries none of its earlier values.
		''' </summary>
		Public Sub Initialize()
			Saup = "" : Weibgu = "" : Week = "" : Yuhyung = "" : gubunName = "" : weibName = ""
			Gunsu = 0
			gunsuPerKumak = 0 : chongKumak = 0 : bonKumak = 0 : jiwonKuamk = 0 : jangkKumak = 0
			chungKumak = 0 : chaChungKumak = 0 : sangKumak = 0 : allChongKumak = 0 : bchungKumak = 0
			uChongKumak = 0 : bhbonKumak = 0 : pchongKumak = 0 : pbonKumak = 0 : pchungKumak = 0
			pbchungKumak = 0
		End Sub
	End Structure

	''' <summary>
	''' As a structure it is copied on assignment, but the copy shares the same ikR and jinryoBunya
	''' arrays with the original.
	''' </summary>
	Private Structure invoiceRecord
		Public Seosik As String
		Public Ym As String
		Public Yuhyung As String
		Public Week As String

		Public hosKiho As String
		Public hosName As String
		Public hosTel As String

		Public hosPost As String
		Public hosJuso As String
		Public hosDamdang As String
		Public hosDamdangBirthday As String
		Public hosDaehang As String
		Public hosDaehangName As String

		Public ikR() As invoiceKumakRecord
		Public jinryoBunya() As String
		Public Chajisu As Double

		Public jinIlsu As Double
		Public Pymd As String
		Public hosDaepyo As String
		Public myungCnt As Integer
		Public diskCnt As Integer
		Public cherCnt As Integer
		Public jupsuNO As String

		Public Sub Initialize()
			Seosik = "" : Ym = "" : Yuhyung = "" : Week = ""
			hosKiho = "" : hosName = "" : hosTel = ""
			hosPost = "" : hosJuso = "" : hosDamdang = "" : hosDamdangBirthday = "" : hosDaehang = "" : hosDaehangName = ""
			' Erase leaves each array as Nothing, so Preserve keeps no data. ikR ends with one
			' default element whose strings are Nothing rather than empty, and jinryoBunya gets 11
			' empty slots, indices 0 to 10.
			Erase ikR : ReDim Preserve ikR(0) : Erase jinryoBunya : ReDim Preserve jinryoBunya(10) : Chajisu = 0
			jinIlsu = 0
			Pymd = "" : hosDaepyo = "" : myungCnt = 0 : diskCnt = 0 : cherCnt = 0 : jupsuNO = ""
		End Sub
	End Structure

End Class
