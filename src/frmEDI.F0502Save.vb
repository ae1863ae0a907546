' Parses one fixed-width record line and stores it as a row in the MySQL table f0502.
' F050VersionCheck is called first with four header fields. The version code it returns chooses
' which column map is used to cut the rest of the line, because fields move between versions.
' Numeric fields are then forced to a number, and two values are derived: a note field through
' GetStr and a key through ChungguNORead. The statement is built by string concatenation and run
' through My_EXECUTE on the shared myCon connection.
Imports Newtonsoft.Json

Imports cspCalculateStructure.cspCalculateStructure
Imports cspModCommon.modCommon
Imports Microsoft.VisualBasic.FileIO.FileSystem

Imports SysRefInterface.WSCalculateStructure
Imports cspModels
Imports cspModComSpread.ModComSpread
Imports MySql.Data.MySqlClient

Partial Public Class frmEDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles one record line. It takes no other input and returns nothing. Its only visible
    ''' effect is the single REPLACE statement it runs at the end, unless the version lookup comes
    ''' back blank, in which case it writes nothing.
    ''' </summary>
    Private Sub F0502Save(ByVal LineRec As String)
        ' Every field is kept as a String. Text fields are later quoted and escaped. Numeric
        ' fields are inserted into the SQL unquoted, so each of them must hold a numeric string by
        ' the time the statement is built.
        Dim F0502JCHASU As String = ""
        Dim F0502TYMD As String = ""
        Dim F0502JUPSUNO As String = ""
        Dim F0502CHILYUN As String = ""
        Dim F0502YEONNO As String = ""
        Dim F0502SIMSAGUBUN As String = ""
        Dim F0502DAMDANGBUSEO As String = ""
        Dim F0502DAMDANGJO As String = ""
        Dim F0502DAMDANGJA As String = ""
        Dim F0502DAMDANGNUMBER As String = ""

        Dim F0502WORKNAME As String = ""
        Dim F0502DAMDANGTEL As String = ""
        Dim F0502SWHANKUMAK As String = ""
        Dim F0502SADDKUMAK As String = ""
        Dim F0502SCHONGKUMAK As String = ""
        Dim F0502SBONKUMAK As String = ""
        Dim F0502SDAEBULKUMAK As String = ""
        Dim F0502SJANGKUMAK As String = ""
        Dim F0502SCHUNGKUMAK As String = ""

        Dim F0502SBCHUNG As String = ""
        Dim F0502SSIMSAKUMAK As String = ""
        Dim F0502SCHONG As String = ""
        Dim F0502SSUTAKKUMAK As String = ""
        Dim F0502SWHAKINGUNSU As String = ""
        Dim F0502SGUNSU As String = ""
        Dim F0502JWHANKUMAK As String = ""
        Dim F0502JADDKUMAK As String = ""
        Dim F0502JCHONGKUMAK As String = ""


        Dim F0502JBONKUMAK As String = ""
        Dim F0502JDAEBULKUMAK As String = ""
        Dim F0502JJANGKUMAK As String = ""
        Dim F0502JCHUNGKUMAK As String = ""
        Dim F0502JBCHUNG As String = ""
        Dim F0502JSIMSAKUMAK As String = ""
        Dim F0502JCHONG As String = ""

        Dim F0502JSUTAKKUMAK As String = ""
        Dim F0502JUNGSANCHAEK As String = ""
        Dim F0502JWHAKINGUNSU As String = ""
        Dim F0502JGUNSU As String = ""
        Dim F0502JUNGSANKUMAK As String = ""
        Dim F0502JUNGSANGUNSU As String = ""
        Dim F0502CHAMGO As String = ""
        Dim F0502CHUNGGUNO As String = ""
        Dim F0502WORKCODE As String = ""

        ' Several of these fields appear only in some record versions: the drug-margin, SSCHONG
        ' and ACHONG fields, and the BHBON, SP, SS, JP and JS groups. The branch for a version
        ' that lacks them never assigns them, so they depend on the zero presets below.
        Dim F0502SDRUGMARGIN As String = ""
        Dim F0502SSCHONG As String = ""
        Dim F0502JDRUGMARGIN As String = ""
        Dim F0502JSCHONG As String = ""
        Dim F0502IDRUGMARGIN As String = ""
        Dim F0502SACHONGKUMAK As String = ""
        Dim F0502JACHONGKUMAK As String = ""
        Dim F0502SBHBONMINUS As String = ""
        Dim F0502SBHBONADD As String = ""
        Dim F0502SBHBONKUMAK As String = ""
        Dim F0502JBHBONMINUS As String = ""
        Dim F0502JBHBONADD As String = ""
        Dim F0502JBHBONKUMAK As String = ""
        Dim F0502SPBONMINUS As String = ""
        Dim F0502SPBONADD As String = ""
        Dim F0502SPCHONGKUMAK As String = ""
        Dim F0502SPBONKUMAK As String = ""
        Dim F0502SPCHUNGKUMAK As String = ""
        Dim F0502SPBCHUNGKUMAK As String = ""

        Dim F0502JPBONMINUS As String = ""
        Dim F0502JPBONADD As String = ""
        Dim F0502JPCHONGKUMAK As String = ""
        Dim F0502JPBONKUMAK As String = ""
        Dim F0502JPCHUNGKUMAK As String = ""
        Dim F0502JPBCHUNGKUMAK As String = ""
        Dim F0502SSBONMINUS As String = ""
        Dim F0502SSBONADD As String = ""
        Dim F0502JSBONMINUS As String = ""
        Dim F0502JSBONADD As String = ""

        ' VersionValue holds the code returned by F050VersionCheck and selects the column map.
        ' EdiSql accumulates the final statement text.
        Dim VersionValue As String = ""
        Dim EdiSql As String = ""

        ' The four header fields sit at fixed positions shared by every version. Each start equals
        ' the previous start plus its width: 1 plus 8 is 9, 9 plus 8 is 17, 17 plus 7 is 24, so
        ' the header fills the first 26 characters.
        F0502JCHASU = Trim(HLeft(LineRec, 8, False))
        F0502TYMD = Trim(HMid(LineRec, 9, 8, False))
        F0502JUPSUNO = Trim(HMid(LineRec, 17, 7, False))
        F0502CHILYUN = Trim(HMid(LineRec, 24, 3, False))

        ' The version is looked up from the header values, not read from the line itself. These
        ' four fields must therefore be parsed before any other field.
        VersionValue = F050VersionCheck(F0502JCHASU, F0502TYMD, F0502JUPSUNO, F0502CHILYUN)

        ' A blank or all-space version code ends the method here, so the record is skipped and no
        ' row is written or replaced.
        If Trim(VersionValue) = "" Then
            Exit Sub
        End If

        ' Each field is preset to the Integer 0, which VB converts to the string "0". A version
        ' whose branch never reads a field still sends 0 to its column instead of an empty string,
        ' which would leave a gap in the unquoted VALUES list.
        F0502SDRUGMARGIN = 0
        F0502SSCHONG = 0
        F0502JDRUGMARGIN = 0
        F0502JSCHONG = 0
        F0502IDRUGMARGIN = 0
        F0502SACHONGKUMAK = 0
        F0502JACHONGKUMAK = 0

        F0502SBHBONMINUS = 0
        F0502SBHBONADD = 0
        F0502SBHBONKUMAK = 0
        F0502JBHBONMINUS = 0
        F0502JBHBONADD = 0
        F0502JBHBONKUMAK = 0
        F0502SPBONMINUS = 0
        F0502SPBONADD = 0
        F0502SPCHONGKUMAK = 0
        F0502SPBONKUMAK = 0
        F0502SPCHUNGKUMAK = 0
        F0502SPBCHUNGKUMAK = 0
        F0502JPBONMINUS = 0
        F0502JPBONADD = 0
        F0502JPCHONGKUMAK = 0
        F0502JPBONKUMAK = 0
        F0502JPCHUNGKUMAK = 0
        F0502JPBCHUNGKUMAK = 0

        F0502SSBONMINUS = 0
        F0502SSBONADD = 0
        F0502JSBONMINUS = 0
        F0502JSBONADD = 0


        ' The cases compare strings, not numbers. "090" and "100" both satisfy >= "089", because
        ' '1' sorts after '0'. Codes that match no case, such as "084", "086" or "070", run no
        ' branch: the text fields stay "", the numeric fields become 0 through the presets and the
        ' IsNumeric pass, and a row is still written.
        Select Case Trim(VersionValue)

        ' Newest map. The header up to DAMDANGTEL is identical across versions 064 and later. From
        ' 217 onward the amount fields are 12 wide, and the two count fields in each half are 10
        ' wide.
        Case Is >= "089"

            ' These re-reads use the same offsets as the initial header parse, so TYMD, JUPSUNO
            ' and CHILYUN keep the values already passed to F050VersionCheck.
            F0502TYMD = Trim(HMid(LineRec, 9, 8, False))
            F0502JUPSUNO = Trim(HMid(LineRec, 17, 7, False))
            F0502CHILYUN = Trim(HMid(LineRec, 24, 3, False))
            F0502YEONNO = Trim(HMid(LineRec, 27, 10, False))
            F0502SIMSAGUBUN = Trim(HMid(LineRec, 37, 1, False))
            F0502DAMDANGBUSEO = Trim(HMid(LineRec, 38, 35, False))
            F0502DAMDANGJO = Trim(HMid(LineRec, 73, 35, False))
            F0502DAMDANGJA = Trim(HMid(LineRec, 108, 35, False))
            F0502DAMDANGNUMBER = Trim(HMid(LineRec, 143, 2, False))
            F0502WORKCODE = Trim(HMid(LineRec, 145, 2, False))
            F0502WORKNAME = Trim(HMid(LineRec, 147, 50, False))
            F0502DAMDANGTEL = Trim(HMid(LineRec, 197, 20, False))

            F0502SWHANKUMAK = Trim(HMid(LineRec, 217, 12, False))
            ' This map inserts the BHBON, SP and SS MINUS and ADD pairs between the WHANKUMAK,
            ' ADDKUMAK and CHONGKUMAK fields. That pushes SCHONGKUMAK to 313, whereas it sits at
            ' 249 in 085 and at 241 in 064 through 083.
            F0502SBHBONMINUS = Trim(HMid(LineRec, 229, 12, False))
            F0502SPBONMINUS = Trim(HMid(LineRec, 241, 12, False))
            F0502SSBONMINUS = Trim(HMid(LineRec, 253, 12, False))
            F0502SADDKUMAK = Trim(HMid(LineRec, 265, 12, False))
            F0502SBHBONADD = Trim(HMid(LineRec, 277, 12, False))
            F0502SPBONADD = Trim(HMid(LineRec, 289, 12, False))
            F0502SSBONADD = Trim(HMid(LineRec, 301, 12, False))
            F0502SCHONGKUMAK = Trim(HMid(LineRec, 313, 12, False))
            F0502SBONKUMAK = Trim(HMid(LineRec, 325, 12, False))
            F0502SDAEBULKUMAK = Trim(HMid(LineRec, 337, 12, False))

            F0502SJANGKUMAK = Trim(HMid(LineRec, 349, 12, False))
            F0502SCHUNGKUMAK = Trim(HMid(LineRec, 361, 12, False))
            F0502SBCHUNG = Trim(HMid(LineRec, 373, 12, False))

            F0502SSIMSAKUMAK = Trim(HMid(LineRec, 385, 12, False))
            F0502SCHONG = Trim(HMid(LineRec, 397, 12, False))
            F0502SSUTAKKUMAK = Trim(HMid(LineRec, 409, 12, False))
            ' This map never reads positions 421 to 444. SSUTAKKUMAK ends at 409 plus 12, which is
            ' 420, and the next read starts at 445. These two fields are set to 0 instead of being
            ' read from the line.
            F0502SDRUGMARGIN = 0
            F0502SSCHONG = 0

            ' The SP total, base, claim and B-claim amounts are read only in this branch. In every
            ' older version they keep their preset 0.
            F0502SACHONGKUMAK = Trim(HMid(LineRec, 445, 12, False))
            F0502SBHBONKUMAK = Trim(HMid(LineRec, 457, 12, False))
            F0502SPCHONGKUMAK = Trim(HMid(LineRec, 469, 12, False))
            F0502SPBONKUMAK = Trim(HMid(LineRec, 481, 12, False))
            F0502SPCHUNGKUMAK = Trim(HMid(LineRec, 493, 12, False))
            F0502SPBCHUNGKUMAK = Trim(HMid(LineRec, 505, 12, False))
            ' The two count fields are 10 wide, so the half after them starts at 517 plus 10 plus
            ' 10, which is 537.
            F0502SWHAKINGUNSU = Trim(HMid(LineRec, 517, 10, False))

            F0502SGUNSU = Trim(HMid(LineRec, 527, 10, False))
            F0502JWHANKUMAK = Trim(HMid(LineRec, 537, 12, False))
            F0502JBHBONMINUS = Trim(HMid(LineRec, 549, 12, False))
            F0502JPBONMINUS = Trim(HMid(LineRec, 561, 12, False))
            F0502JSBONMINUS = Trim(HMid(LineRec, 573, 12, False))
            F0502JADDKUMAK = Trim(HMid(LineRec, 585, 12, False))
            F0502JBHBONADD = Trim(HMid(LineRec, 597, 12, False))
            F0502JPBONADD = Trim(HMid(LineRec, 609, 12, False))

            F0502JSBONADD = Trim(HMid(LineRec, 621, 12, False))
            F0502JCHONGKUMAK = Trim(HMid(LineRec, 633, 12, False))
            F0502JBONKUMAK = Trim(HMid(LineRec, 645, 12, False))
            F0502JDAEBULKUMAK = Trim(HMid(LineRec, 657, 12, False))
            F0502JJANGKUMAK = Trim(HMid(LineRec, 669, 12, False))
            F0502JCHUNGKUMAK = Trim(HMid(LineRec, 681, 12, False))
            F0502JBCHUNG = Trim(HMid(LineRec, 693, 12, False))
            F0502JSIMSAKUMAK = Trim(HMid(LineRec, 705, 12, False))
            F0502JCHONG = Trim(HMid(LineRec, 717, 12, False))
            F0502JSUTAKKUMAK = Trim(HMid(LineRec, 729, 12, False))
            F0502JUNGSANCHAEK = Trim(HMid(LineRec, 741, 12, False))

            ' Positions 753 to 764 (12 wide) are skipped, because JUNGSANCHAEK ends at 752 and the
            ' next read starts at 777. As with the S half, the drug-margin and SCHONG fields are
            ' given 0 rather than read.
            F0502JDRUGMARGIN = 0
            F0502JSCHONG = 0
            F0502JACHONGKUMAK = Trim(HMid(LineRec, 777, 12, False))
            F0502JBHBONKUMAK = Trim(HMid(LineRec, 789, 12, False))
            F0502JPCHONGKUMAK = Trim(HMid(LineRec, 801, 12, False))
            F0502JPBONKUMAK = Trim(HMid(LineRec, 813, 12, False))
            F0502JPCHUNGKUMAK = Trim(HMid(LineRec, 825, 12, False))
            F0502JPBCHUNGKUMAK = Trim(HMid(LineRec, 837, 12, False))
            F0502JWHAKINGUNSU = Trim(HMid(LineRec, 849, 10, False))
            F0502JGUNSU = Trim(HMid(LineRec, 859, 10, False))
            F0502JUNGSANKUMAK = Trim(HMid(LineRec, 869, 12, False))

            ' Positions 881 to 892 are not read: JUNGSANKUMAK spans 869 to 880. IDRUGMARGIN is set
            ' to 0 instead. The note field starts at 903, after the 10-wide JUNGSANGUNSU.
            F0502IDRUGMARGIN = 0
            F0502JUNGSANGUNSU = Trim(HMid(LineRec, 893, 10, False))
            ' The note field is read with a width of 1750. Its start moves with each version: 903,
            ' 711, 639, 615, 555 or 553.
            F0502CHAMGO = Trim(HMid(LineRec, 903, 1750, False))


        ' Matches "085" exactly. This map has the BHBON MINUS, ADD and KUMAK fields and the
        ' drug-margin, SCHONG and ACHONG amounts. It has no SP, SS, JP or JS fields, so those keep
        ' the preset 0.
        Case Is = "085"

            F0502TYMD = Trim(HMid(LineRec, 9, 8, False))
            F0502JUPSUNO = Trim(HMid(LineRec, 17, 7, False))
            F0502CHILYUN = Trim(HMid(LineRec, 24, 3, False))
            F0502YEONNO = Trim(HMid(LineRec, 27, 10, False))
            F0502SIMSAGUBUN = Trim(HMid(LineRec, 37, 1, False))
            F0502DAMDANGBUSEO = Trim(HMid(LineRec, 38, 35, False))
            F0502DAMDANGJO = Trim(HMid(LineRec, 73, 35, False))
            F0502DAMDANGJA = Trim(HMid(LineRec, 108, 35, False))
            F0502DAMDANGNUMBER = Trim(HMid(LineRec, 143, 2, False))
            F0502WORKCODE = Trim(HMid(LineRec, 145, 2, False))
            F0502WORKNAME = Trim(HMid(LineRec, 147, 50, False))
            F0502DAMDANGTEL = Trim(HMid(LineRec, 197, 20, False))

            F0502SWHANKUMAK = Trim(HMid(LineRec, 217, 12, False))
            ' BHBONMINUS and BHBONADD are interleaved with the WHAN, ADD and CHONG amounts, so
            ' every later S amount sits 24 positions further on than in 083. For example,
            ' SCHONGKUMAK is at 265 here and at 241 in 083.
            F0502SBHBONMINUS = Trim(HMid(LineRec, 229, 12, False))
            F0502SADDKUMAK = Trim(HMid(LineRec, 241, 12, False))
            F0502SBHBONADD = Trim(HMid(LineRec, 253, 12, False))
            F0502SCHONGKUMAK = Trim(HMid(LineRec, 265, 12, False))
            F0502SBONKUMAK = Trim(HMid(LineRec, 277, 12, False))
            F0502SDAEBULKUMAK = Trim(HMid(LineRec, 289, 12, False))
            F0502SJANGKUMAK = Trim(HMid(LineRec, 301, 12, False))
            F0502SCHUNGKUMAK = Trim(HMid(LineRec, 313, 12, False))

            F0502SBCHUNG = Trim(HMid(LineRec, 325, 12, False))
            F0502SSIMSAKUMAK = Trim(HMid(LineRec, 337, 12, False))
            F0502SCHONG = Trim(HMid(LineRec, 349, 12, False))

            F0502SSUTAKKUMAK = Trim(HMid(LineRec, 361, 12, False))
            ' From this version down to 080, the drug-margin and SCHONG amounts are read from the
            ' line. The 089 map zeroes them instead.
            F0502SDRUGMARGIN = Trim(HMid(LineRec, 373, 12, False))
            F0502SSCHONG = Trim(HMid(LineRec, 385, 12, False))
            F0502SACHONGKUMAK = Trim(HMid(LineRec, 397, 12, False))
            F0502SBHBONKUMAK = Trim(HMid(LineRec, 409, 12, False))

            ' The counts follow SBHBONKUMAK, which spans 409 to 420. That places them at 421 and
            ' 431, and the J half begins at 441.
            F0502SWHAKINGUNSU = Trim(HMid(LineRec, 421, 10, False))
            F0502SGUNSU = Trim(HMid(LineRec, 431, 10, False))
            F0502JWHANKUMAK = Trim(HMid(LineRec, 441, 12, False))
            F0502JBHBONMINUS = Trim(HMid(LineRec, 453, 12, False))

            F0502JADDKUMAK = Trim(HMid(LineRec, 465, 12, False))
            F0502JBHBONADD = Trim(HMid(LineRec, 477, 12, False))
            F0502JCHONGKUMAK = Trim(HMid(LineRec, 489, 12, False))
            F0502JBONKUMAK = Trim(HMid(LineRec, 501, 12, False))
            F0502JDAEBULKUMAK = Trim(HMid(LineRec, 513, 12, False))
            F0502JJANGKUMAK = Trim(HMid(LineRec, 525, 12, False))
            F0502JCHUNGKUMAK = Trim(HMid(LineRec, 537, 12, False))

            F0502JBCHUNG = Trim(HMid(LineRec, 549, 12, False))
            F0502JSIMSAKUMAK = Trim(HMid(LineRec, 561, 12, False))
            F0502JCHONG = Trim(HMid(LineRec, 573, 12, False))
            F0502JSUTAKKUMAK = Trim(HMid(LineRec, 585, 12, False))
            F0502JUNGSANCHAEK = Trim(HMid(LineRec, 597, 12, False))
            F0502JDRUGMARGIN = Trim(HMid(LineRec, 609, 12, False))
            F0502JSCHONG = Trim(HMid(LineRec, 621, 12, False))
            F0502JACHONGKUMAK = Trim(HMid(LineRec, 633, 12, False))
            F0502JBHBONKUMAK = Trim(HMid(LineRec, 645, 12, False))
            F0502JWHAKINGUNSU = Trim(HMid(LineRec, 657, 10, False))
            F0502JGUNSU = Trim(HMid(LineRec, 667, 10, False))
            F0502JUNGSANKUMAK = Trim(HMid(LineRec, 677, 12, False))
            ' IDRUGMARGIN comes after JUNGSANKUMAK at 689 in this map. The note field then follows
            ' JUNGSANGUNSU, at 701 plus 10, which is 711.
            F0502IDRUGMARGIN = Trim(HMid(LineRec, 689, 12, False))
            F0502JUNGSANGUNSU = Trim(HMid(LineRec, 701, 10, False))
            F0502CHAMGO = Trim(HMid(LineRec, 711, 1750, False))


        ' Matches "083" exactly. This is the 080 to 082 map plus SACHONGKUMAK and JACHONGKUMAK,
        ' with no BHBON fields. The S amounts start at the same offsets as in 064 through 082.
        Case Is = "083"


            F0502TYMD = Trim(HMid(LineRec, 9, 8, False))
            F0502JUPSUNO = Trim(HMid(LineRec, 17, 7, False))
            F0502CHILYUN = Trim(HMid(LineRec, 24, 3, False))
            F0502YEONNO = Trim(HMid(LineRec, 27, 10, False))
            F0502SIMSAGUBUN = Trim(HMid(LineRec, 37, 1, False))
            F0502DAMDANGBUSEO = Trim(HMid(LineRec, 38, 35, False))
            F0502DAMDANGJO = Trim(HMid(LineRec, 73, 35, False))
            F0502DAMDANGJA = Trim(HMid(LineRec, 108, 35, False))
            F0502DAMDANGNUMBER = Trim(HMid(LineRec, 143, 2, False))
            F0502WORKCODE = Trim(HMid(LineRec, 145, 2, False))
            F0502WORKNAME = Trim(HMid(LineRec, 147, 50, False))
            F0502DAMDANGTEL = Trim(HMid(LineRec, 197, 20, False))

            F0502SWHANKUMAK = Trim(HMid(LineRec, 217, 12, False))
            F0502SADDKUMAK = Trim(HMid(LineRec, 229, 12, False))
            F0502SCHONGKUMAK = Trim(HMid(LineRec, 241, 12, False))
            F0502SBONKUMAK = Trim(HMid(LineRec, 253, 12, False))
            F0502SDAEBULKUMAK = Trim(HMid(LineRec, 265, 12, False))
            F0502SJANGKUMAK = Trim(HMid(LineRec, 277, 12, False))
            F0502SCHUNGKUMAK = Trim(HMid(LineRec, 289, 12, False))
            F0502SBCHUNG = Trim(HMid(LineRec, 301, 12, False))
            F0502SSIMSAKUMAK = Trim(HMid(LineRec, 313, 12, False))

            F0502SCHONG = Trim(HMid(LineRec, 325, 12, False))
            F0502SSUTAKKUMAK = Trim(HMid(LineRec, 337, 12, False))
            F0502SDRUGMARGIN = Trim(HMid(LineRec, 349, 12, False))

            F0502SSCHONG = Trim(HMid(LineRec, 361, 12, False))
            ' SACHONGKUMAK at 373 pushes the counts 12 positions past their 080 to 082 offsets:
            ' 385 here against 373 there.
            F0502SACHONGKUMAK = Trim(HMid(LineRec, 373, 12, False))
            F0502SWHAKINGUNSU = Trim(HMid(LineRec, 385, 10, False))
            F0502SGUNSU = Trim(HMid(LineRec, 395, 10, False))
            F0502JWHANKUMAK = Trim(HMid(LineRec, 405, 12, False))
            F0502JADDKUMAK = Trim(HMid(LineRec, 417, 12, False))
            F0502JCHONGKUMAK = Trim(HMid(LineRec, 429, 12, False))
            F0502JBONKUMAK = Trim(HMid(LineRec, 441, 12, False))
            F0502JDAEBULKUMAK = Trim(HMid(LineRec, 453, 12, False))

            F0502JJANGKUMAK = Trim(HMid(LineRec, 465, 12, False))
            F0502JCHUNGKUMAK = Trim(HMid(LineRec, 477, 12, False))
            F0502JBCHUNG = Trim(HMid(LineRec, 489, 12, False))
            F0502JSIMSAKUMAK = Trim(HMid(LineRec, 501, 12, False))
            F0502JCHONG = Trim(HMid(LineRec, 513, 12, False))
            F0502JSUTAKKUMAK = Trim(HMid(LineRec, 525, 12, False))
            F0502JUNGSANCHAEK = Trim(HMid(LineRec, 537, 12, False))
            F0502JDRUGMARGIN = Trim(HMid(LineRec, 549, 12, False))
            F0502JSCHONG = Trim(HMid(LineRec, 561, 12, False))
            ' JACHONGKUMAK likewise shifts the J counts to 585, the settlement amount to 605 and
            ' the note field to 639.
            F0502JACHONGKUMAK = Trim(HMid(LineRec, 573, 12, False))

            F0502JWHAKINGUNSU = Trim(HMid(LineRec, 585, 10, False))
            F0502JGUNSU = Trim(HMid(LineRec, 595, 10, False))
            F0502JUNGSANKUMAK = Trim(HMid(LineRec, 605, 12, False))
            F0502IDRUGMARGIN = Trim(HMid(LineRec, 617, 12, False))
            F0502JUNGSANGUNSU = Trim(HMid(LineRec, 629, 10, False))
            F0502CHAMGO = Trim(HMid(LineRec, 639, 1750, False))

        ' Covers "080", "081" and "082" with one shared map. It reads the drug-margin and SCHONG
        ' amounts but has no ACHONG, BHBON, SP, SS, JP or JS fields.
        Case "080", "081", "082"
            F0502TYMD = Trim(HMid(LineRec, 9, 8, False))
            F0502JUPSUNO = Trim(HMid(LineRec, 17, 7, False))
            F0502CHILYUN = Trim(HMid(LineRec, 24, 3, False))
            F0502YEONNO = Trim(HMid(LineRec, 27, 10, False))
            F0502SIMSAGUBUN = Trim(HMid(LineRec, 37, 1, False))
            F0502DAMDANGBUSEO = Trim(HMid(LineRec, 38, 35, False))
            F0502DAMDANGJO = Trim(HMid(LineRec, 73, 35, False))
            F0502DAMDANGJA = Trim(HMid(LineRec, 108, 35, False))
            F0502DAMDANGNUMBER = Trim(HMid(LineRec, 143, 2, False))
            F0502WORKCODE = Trim(HMid(LineRec, 145, 2, False))

            F0502WORKNAME = Trim(HMid(LineRec, 147, 50, False))
            F0502DAMDANGTEL = Trim(HMid(LineRec, 197, 20, False))
            F0502SWHANKUMAK = Trim(HMid(LineRec, 217, 12, False))
            F0502SADDKUMAK = Trim(HMid(LineRec, 229, 12, False))
            F0502SCHONGKUMAK = Trim(HMid(LineRec, 241, 12, False))
            F0502SBONKUMAK = Trim(HMid(LineRec, 253, 12, False))
            F0502SDAEBULKUMAK = Trim(HMid(LineRec, 265, 12, False))
            F0502SJANGKUMAK = Trim(HMid(LineRec, 277, 12, False))
            F0502SCHUNGKUMAK = Trim(HMid(LineRec, 289, 12, False))
            F0502SBCHUNG = Trim(HMid(LineRec, 301, 12, False))
            F0502SSIMSAKUMAK = Trim(HMid(LineRec, 313, 12, False))

            F0502SCHONG = Trim(HMid(LineRec, 325, 12, False))
            F0502SSUTAKKUMAK = Trim(HMid(LineRec, 337, 12, False))
            ' The drug-margin and SCHONG amounts follow SSUTAKKUMAK at 349 and 361, so the counts
            ' start at 373.
            F0502SDRUGMARGIN = Trim(HMid(LineRec, 349, 12, False))

            F0502SSCHONG = Trim(HMid(LineRec, 361, 12, False))
            F0502SWHAKINGUNSU = Trim(HMid(LineRec, 373, 10, False))
            F0502SGUNSU = Trim(HMid(LineRec, 383, 10, False))
            F0502JWHANKUMAK = Trim(HMid(LineRec, 393, 12, False))
            F0502JADDKUMAK = Trim(HMid(LineRec, 405, 12, False))
            F0502JCHONGKUMAK = Trim(HMid(LineRec, 417, 12, False))
            F0502JBONKUMAK = Trim(HMid(LineRec, 429, 12, False))
            F0502JDAEBULKUMAK = Trim(HMid(LineRec, 441, 12, False))
            F0502JJANGKUMAK = Trim(HMid(LineRec, 453, 12, False))

            F0502JCHUNGKUMAK = Trim(HMid(LineRec, 465, 12, False))
            F0502JBCHUNG = Trim(HMid(LineRec, 477, 12, False))
            F0502JSIMSAKUMAK = Trim(HMid(LineRec, 489, 12, False))
            F0502JCHONG = Trim(HMid(LineRec, 501, 12, False))
            F0502JSUTAKKUMAK = Trim(HMid(LineRec, 513, 12, False))
            F0502JUNGSANCHAEK = Trim(HMid(LineRec, 525, 12, False))
            F0502JDRUGMARGIN = Trim(HMid(LineRec, 537, 12, False))
            F0502JSCHONG = Trim(HMid(LineRec, 549, 12, False))

            F0502JWHAKINGUNSU = Trim(HMid(LineRec, 561, 10, False))
            F0502JGUNSU = Trim(HMid(LineRec, 571, 10, False))
            F0502JUNGSANKUMAK = Trim(HMid(LineRec, 581, 12, False))
            ' IDRUGMARGIN sits between JUNGSANKUMAK at 581 and JUNGSANGUNSU at 605.
            F0502IDRUGMARGIN = Trim(HMid(LineRec, 593, 12, False))
            F0502JUNGSANGUNSU = Trim(HMid(LineRec, 605, 10, False))
            F0502CHAMGO = Trim(HMid(LineRec, 615, 1750, False))

        ' Covers "064" through "069". This map has none of the drug-margin, SCHONG, ACHONG or
        ' bonus-group amounts, so the counts follow SSUTAKKUMAK directly at 349. IDRUGMARGIN and
        ' the other absent fields stay 0.
        Case "064", "065", "066", "067", "068", "069"
            F0502TYMD = Trim(HMid(LineRec, 9, 8, False))
            F0502JUPSUNO = Trim(HMid(LineRec, 17, 7, False))
            F0502CHILYUN = Trim(HMid(LineRec, 24, 3, False))
            F0502YEONNO = Trim(HMid(LineRec, 27, 10, False))
            F0502SIMSAGUBUN = Trim(HMid(LineRec, 37, 1, False))
            F0502DAMDANGBUSEO = Trim(HMid(LineRec, 38, 35, False))
            F0502DAMDANGJO = Trim(HMid(LineRec, 73, 35, False))
            F0502DAMDANGJA = Trim(HMid(LineRec, 108, 35, False))
            F0502DAMDANGNUMBER = Trim(HMid(LineRec, 143, 2, False))
            F0502WORKCODE = Trim(HMid(LineRec, 145, 2, False))
            F0502WORKNAME = Trim(HMid(LineRec, 147, 50, False))
            F0502DAMDANGTEL = Trim(HMid(LineRec, 197, 20, False))
            F0502SWHANKUMAK = Trim(HMid(LineRec, 217, 12, False))
            F0502SADDKUMAK = Trim(HMid(LineRec, 229, 12, False))
            F0502SCHONGKUMAK = Trim(HMid(LineRec, 241, 12, False))
            F0502SBONKUMAK = Trim(HMid(LineRec, 253, 12, False))
            F0502SDAEBULKUMAK = Trim(HMid(LineRec, 265, 12, False))
            F0502SJANGKUMAK = Trim(HMid(LineRec, 277, 12, False))
            F0502SCHUNGKUMAK = Trim(HMid(LineRec, 289, 12, False))
            F0502SBCHUNG = Trim(HMid(LineRec, 301, 12, False))
            F0502SSIMSAKUMAK = Trim(HMid(LineRec, 313, 12, False))
            F0502SCHONG = Trim(HMid(LineRec, 325, 12, False))
            F0502SSUTAKKUMAK = Trim(HMid(LineRec, 337, 12, False))
            F0502SWHAKINGUNSU = Trim(HMid(LineRec, 349, 10, False))
            F0502SGUNSU = Trim(HMid(LineRec, 359, 10, False))
            F0502JWHANKUMAK = Trim(HMid(LineRec, 369, 12, False))
            F0502JADDKUMAK = Trim(HMid(LineRec, 381, 12, False))
            F0502JCHONGKUMAK = Trim(HMid(LineRec, 393, 12, False))
            F0502JBONKUMAK = Trim(HMid(LineRec, 405, 12, False))
            F0502JDAEBULKUMAK = Trim(HMid(LineRec, 417, 12, False))
            F0502JJANGKUMAK = Trim(HMid(LineRec, 429, 12, False))
            F0502JCHUNGKUMAK = Trim(HMid(LineRec, 441, 12, False))
            F0502JBCHUNG = Trim(HMid(LineRec, 453, 12, False))
            F0502JSIMSAKUMAK = Trim(HMid(LineRec, 465, 12, False))
            F0502JCHONG = Trim(HMid(LineRec, 477, 12, False))
            F0502JSUTAKKUMAK = Trim(HMid(LineRec, 489, 12, False))
            F0502JUNGSANCHAEK = Trim(HMid(LineRec, 501, 12, False))
            F0502JWHAKINGUNSU = Trim(HMid(LineRec, 513, 10, False))
            F0502JGUNSU = Trim(HMid(LineRec, 523, 10, False))
            F0502JUNGSANKUMAK = Trim(HMid(LineRec, 533, 12, False))
            F0502JUNGSANGUNSU = Trim(HMid(LineRec, 545, 10, False))
            ' The note field starts at 555 here: JUNGSANGUNSU at 545 plus 10.
            F0502CHAMGO = Trim(HMid(LineRec, 555, 1750, False))

        ' Matches "063" only. This map has no WORKCODE field, so WORKNAME starts at 145 instead of
        ' 147. Every later field sits 2 positions earlier than in 064 through 069, for example
        ' SWHANKUMAK at 215 against 217.
        Case Is = "063"
            F0502TYMD = Trim(HMid(LineRec, 9, 8, False))
            F0502JUPSUNO = Trim(HMid(LineRec, 17, 7, False))
            F0502CHILYUN = Trim(HMid(LineRec, 24, 3, False))
            F0502YEONNO = Trim(HMid(LineRec, 27, 10, False))
            F0502SIMSAGUBUN = Trim(HMid(LineRec, 37, 1, False))
            F0502DAMDANGBUSEO = Trim(HMid(LineRec, 38, 35, False))
            F0502DAMDANGJO = Trim(HMid(LineRec, 73, 35, False))
            F0502DAMDANGJA = Trim(HMid(LineRec, 108, 35, False))
            F0502DAMDANGNUMBER = Trim(HMid(LineRec, 143, 2, False))
            F0502WORKNAME = Trim(HMid(LineRec, 145, 50, False))
            F0502DAMDANGTEL = Trim(HMid(LineRec, 195, 20, False))
            F0502SWHANKUMAK = Trim(HMid(LineRec, 215, 12, False))
            F0502SADDKUMAK = Trim(HMid(LineRec, 227, 12, False))
            F0502SCHONGKUMAK = Trim(HMid(LineRec, 239, 12, False))
            F0502SBONKUMAK = Trim(HMid(LineRec, 251, 12, False))
            F0502SDAEBULKUMAK = Trim(HMid(LineRec, 263, 12, False))
            F0502SJANGKUMAK = Trim(HMid(LineRec, 275, 12, False))
            F0502SCHUNGKUMAK = Trim(HMid(LineRec, 287, 12, False))
            F0502SBCHUNG = Trim(HMid(LineRec, 299, 12, False))
            F0502SSIMSAKUMAK = Trim(HMid(LineRec, 311, 12, False))

            F0502SCHONG = Trim(HMid(LineRec, 323, 12, False))
            F0502SSUTAKKUMAK = Trim(HMid(LineRec, 335, 12, False))
            F0502SWHAKINGUNSU = Trim(HMid(LineRec, 347, 10, False))

            F0502SGUNSU = Trim(HMid(LineRec, 357, 10, False))
            F0502JWHANKUMAK = Trim(HMid(LineRec, 367, 12, False))
            F0502JADDKUMAK = Trim(HMid(LineRec, 379, 12, False))
            F0502JCHONGKUMAK = Trim(HMid(LineRec, 391, 12, False))
            F0502JBONKUMAK = Trim(HMid(LineRec, 403, 12, False))
            F0502JDAEBULKUMAK = Trim(HMid(LineRec, 415, 12, False))
            F0502JJANGKUMAK = Trim(HMid(LineRec, 427, 12, False))
            F0502JCHUNGKUMAK = Trim(HMid(LineRec, 439, 12, False))
            F0502JBCHUNG = Trim(HMid(LineRec, 451, 12, False))
            F0502JSIMSAKUMAK = Trim(HMid(LineRec, 463, 12, False))
            F0502JCHONG = Trim(HMid(LineRec, 475, 12, False))
            F0502JSUTAKKUMAK = Trim(HMid(LineRec, 487, 12, False))
            F0502JUNGSANCHAEK = Trim(HMid(LineRec, 499, 12, False))
            F0502JWHAKINGUNSU = Trim(HMid(LineRec, 511, 10, False))
            F0502JGUNSU = Trim(HMid(LineRec, 521, 10, False))
            F0502JUNGSANKUMAK = Trim(HMid(LineRec, 531, 12, False))
            F0502JUNGSANGUNSU = Trim(HMid(LineRec, 543, 10, False))
            ' The note field starts at 553, which is 2 before the 064 through 069 offset of 555.
            F0502CHAMGO = Trim(HMid(LineRec, 553, 1750, False))

            ' WORKCODE is set explicitly to "". It is a quoted column, so the row stores an empty
            ' string for it.
            F0502WORKCODE = ""

        End Select


        ' Any numeric field that is not numeric becomes 0 after the branch. For example, a 12-wide
        ' field of spaces trims to "", fails IsNumeric and becomes "0". Numeric text is kept as it
        ' was read. This step must run before the statement is built, because these values are
        ' spliced in unquoted.
        If Not IsNumeric(F0502SWHANKUMAK) Then
            F0502SWHANKUMAK = 0
        End If

        If Not IsNumeric(F0502SADDKUMAK) Then
            F0502SADDKUMAK = 0
        End If

        If Not IsNumeric(F0502SCHONGKUMAK) Then
            F0502SCHONGKUMAK = 0
        End If

        If Not IsNumeric(F0502SBONKUMAK) Then
            F0502SBONKUMAK = 0
        End If

        If Not IsNumeric(F0502SDAEBULKUMAK) Then
            F0502SDAEBULKUMAK = 0
        End If

        If Not IsNumeric(F0502SJANGKUMAK) Then
            F0502SJANGKUMAK = 0
        End If

        If Not IsNumeric(F0502SCHUNGKUMAK) Then
            F0502SCHUNGKUMAK = 0
        End If

        If Not IsNumeric(F0502SBCHUNG) Then
            F0502SBCHUNG = 0
        End If

        If Not IsNumeric(F0502SSIMSAKUMAK) Then
            F0502SSIMSAKUMAK = 0
        End If

        If Not IsNumeric(F0502SCHONG) Then
            F0502SCHONG = 0
        End If

        If Not IsNumeric(F0502SSUTAKKUMAK) Then
            F0502SSUTAKKUMAK = 0
        End If

        ' The count fields get the same treatment. A blank 10-wide count also becomes "0".
        If Not IsNumeric(F0502SWHAKINGUNSU) Then
            F0502SWHAKINGUNSU = 0
        End If

        If Not IsNumeric(F0502SGUNSU) Then
            F0502SGUNSU = 0
        End If

        If Not IsNumeric(F0502JWHANKUMAK) Then
            F0502JWHANKUMAK = 0
        End If

        If Not IsNumeric(F0502JADDKUMAK) Then
            F0502JADDKUMAK = 0
        End If

        If Not IsNumeric(F0502JCHONGKUMAK) Then
            F0502JCHONGKUMAK = 0
        End If

        If Not IsNumeric(F0502JBONKUMAK) Then
            F0502JBONKUMAK = 0
        End If

        If Not IsNumeric(F0502JDAEBULKUMAK) Then
            F0502JDAEBULKUMAK = 0
        End If

        If Not IsNumeric(F0502JJANGKUMAK) Then
            F0502JJANGKUMAK = 0
        End If

        If Not IsNumeric(F0502JCHUNGKUMAK) Then
            F0502JCHUNGKUMAK = 0
        End If

        If Not IsNumeric(F0502JBCHUNG) Then
            F0502JBCHUNG = 0
        End If

        If Not IsNumeric(F0502JSIMSAKUMAK) Then
            F0502JSIMSAKUMAK = 0
        End If

        If Not IsNumeric(F0502JCHONG) Then
            F0502JCHONG = 0
        End If

        If Not IsNumeric(F0502JSUTAKKUMAK) Then
            F0502JSUTAKKUMAK = 0
        End If

        If Not IsNumeric(F0502JUNGSANCHAEK) Then
            F0502JUNGSANCHAEK = 0
        End If

        If Not IsNumeric(F0502JWHAKINGUNSU) Then
            F0502JWHAKINGUNSU = 0
        End If

        If Not IsNumeric(F0502JGUNSU) Then
            F0502JGUNSU = 0
        End If

        If Not IsNumeric(F0502JUNGSANKUMAK) Then
            F0502JUNGSANKUMAK = 0
        End If

        If Not IsNumeric(F0502JUNGSANGUNSU) Then
            F0502JUNGSANGUNSU = 0
        End If

        ' For versions whose branch skipped these fields, the value is already the preset "0",
        ' which passes IsNumeric unchanged. Only values actually read from the line can be
        ' replaced here.
        If Not IsNumeric(F0502SDRUGMARGIN) Then
            F0502SDRUGMARGIN = 0
        End If

        If Not IsNumeric(F0502SSCHONG) Then
            F0502SSCHONG = 0
        End If

        If Not IsNumeric(F0502JDRUGMARGIN) Then
            F0502JDRUGMARGIN = 0
        End If

        If Not IsNumeric(F0502JSCHONG) Then
            F0502JSCHONG = 0
        End If

        If Not IsNumeric(F0502IDRUGMARGIN) Then
            F0502IDRUGMARGIN = 0
        End If
        ' The ACHONG amounts are read only by the 083, 085 and 089 maps. Every other version
        ' reaches this point with the preset "0".
        If Not IsNumeric(F0502SACHONGKUMAK) Then
            F0502SACHONGKUMAK = 0
        End If
        If Not IsNumeric(F0502JACHONGKUMAK) Then
            F0502JACHONGKUMAK = 0
        End If

        ' The BHBON group is read only by the 085 and 089 maps. Apart from the 089 branch's
        ' explicit 0 assignments, these checks are the last step before the values enter the SQL.
        If Not IsNumeric(F0502SBHBONMINUS) Then
            F0502SBHBONMINUS = 0
        End If
        If Not IsNumeric(F0502SBHBONADD) Then
            F0502SBHBONADD = 0
        End If
        If Not IsNumeric(F0502SBHBONKUMAK) Then
            F0502SBHBONKUMAK = 0
        End If

        If Not IsNumeric(F0502JBHBONMINUS) Then
            F0502JBHBONMINUS = 0
        End If
        If Not IsNumeric(F0502JBHBONADD) Then
            F0502JBHBONADD = 0
        End If
        If Not IsNumeric(F0502JBHBONKUMAK) Then
            F0502JBHBONKUMAK = 0
        End If

        ' The SP group is read only by the 089 map.
        If Not IsNumeric(F0502SPBONMINUS) Then
            F0502SPBONMINUS = 0
        End If
        If Not IsNumeric(F0502SPBONADD) Then
            F0502SPBONADD = 0
        End If
        If Not IsNumeric(F0502SPCHONGKUMAK) Then
            F0502SPCHONGKUMAK = 0
        End If

        If Not IsNumeric(F0502SPBONKUMAK) Then
            F0502SPBONKUMAK = 0
        End If
        If Not IsNumeric(F0502SPCHUNGKUMAK) Then
            F0502SPCHUNGKUMAK = 0
        End If
        If Not IsNumeric(F0502SPBCHUNGKUMAK) Then
            F0502SPBCHUNGKUMAK = 0
        End If
        If Not IsNumeric(F0502JPBONMINUS) Then
            F0502JPBONMINUS = 0
        End If
        If Not IsNumeric(F0502JPBONADD) Then
            F0502JPBONADD = 0
        End If

        If Not IsNumeric(F0502JPCHONGKUMAK) Then
            F0502JPCHONGKUMAK = 0
        End If
        If Not IsNumeric(F0502JPBONKUMAK) Then
            F0502JPBONKUMAK = 0
        End If
        If Not IsNumeric(F0502JPCHUNGKUMAK) Then
            F0502JPCHUNGKUMAK = 0
        End If
        If Not IsNumeric(F0502JPBCHUNGKUMAK) Then
            F0502JPBCHUNGKUMAK = 0
        End If
        ' The SS and JS MINUS and ADD pairs are likewise read only by the 089 map.
        If Not IsNumeric(F0502SSBONMINUS) Then
            F0502SSBONMINUS = 0
        End If

        If Not IsNumeric(F0502SSBONADD) Then
            F0502SSBONADD = 0
        End If
        If Not IsNumeric(F0502JSBONMINUS) Then
            F0502JSBONMINUS = 0
        End If
        If Not IsNumeric(F0502JSBONADD) Then
            F0502JSBONADD = 0
        End If


        ' The note text goes through GetStr before it is escaped and stored. The second argument
        ' is 0.
        F0502CHAMGO = GetStr(F0502CHAMGO, 0)

        ' CHUNGGUNO is not taken from the line. It is looked up through ChungguNORead using the
        ' receipt number JUPSUNO parsed above, and is stored as a quoted text column.
        F0502CHUNGGUNO = ChungguNORead(F0502JUPSUNO)

        ' In MySQL, REPLACE INTO deletes any existing row whose primary or unique key matches the
        ' new row and then inserts the new one. Re-importing the same record therefore overwrites
        ' it instead of adding a second copy.
        EdiSql = " REPLACE INTO f0502 "
        ' The list names 73 columns. The VALUES part below supplies 73 values in the same order,
        ' so adding or moving a column means editing both lists at the same position.
        EdiSql = EdiSql & " ( f0502_jchasu, f0502_tymd, f0502_jupsuno, f0502_chilyun, f0502_yeonno, f0502_simsagubun, f0502_damdangbuseo, f0502_damdangjo, f0502_damdangja, f0502_damdangnumber, "
        EdiSql = EdiSql & " f0502_workname, f0502_damdangtel, f0502_swhankumak, f0502_saddkumak, f0502_schongkumak, f0502_sbonkumak, f0502_sdaebulkumak, f0502_sjangkumak, f0502_schungkumak, "
        EdiSql = EdiSql & " f0502_sbchung, f0502_ssimsakumak, f0502_schong, f0502_ssutakkumak, f0502_swhakingunsu, f0502_sgunsu, f0502_jwhankumak, f0502_jaddkumak, f0502_jchongkumak, f0502_jbonkumak, "
        EdiSql = EdiSql & " f0502_jdaebulkumak, f0502_jjangkumak, f0502_jchungkumak, f0502_jbchung, f0502_jsimsakumak, f0502_jchong, f0502_jsutakkumak, f0502_jungsanchaek, f0502_jwhakingunsu, "
        EdiSql = EdiSql & " f0502_jgunsu, f0502_jungsankumak, f0502_jungsangunsu, f0502_chamgo, f0502_chungguno, f0502_workcode, f0502_sdrugmargin, f0502_sschong, f0502_jdrugmargin, f0502_jschong, "
        EdiSql = EdiSql & " f0502_idrugmargin, f0502_sachongkumak, f0502_jachongkumak, f0502_sbhbonminus, f0502_sbhbonadd, f0502_sbhbonkumak, f0502_jbhbonminus, f0502_jbhbonadd, f0502_jbhbonkumak, "
        EdiSql = EdiSql & " f0502_spbonminus, f0502_spbonadd, f0502_spchongkumak, f0502_spbonkumak, f0502_spchungkumak, f0502_spbchungkumak, f0502_jpbonminus, f0502_jpbonadd, f0502_jpchongkumak, "
        EdiSql = EdiSql & " f0502_jpbonkumak, f0502_jpchungkumak, f0502_jpbchungkumak, f0502_ssbonminus, f0502_ssbonadd, f0502_jsbonminus, f0502_jsbonadd) "
        EdiSql = EdiSql & " VALUES ( "

        ' The header and staff text fields are escaped with MySqlHelper.EscapeString and wrapped
        ' in single quotes. Quotes or backslashes in the line then stay inside the string literal.
        EdiSql = EdiSql & " '" & MySqlHelper.EscapeString(F0502JCHASU) & "', '" & MySqlHelper.EscapeString(F0502TYMD) & "', '" & MySqlHelper.EscapeString(F0502JUPSUNO) & "', '" & MySqlHelper.EscapeString(F0502CHILYUN) & "', '" & MySqlHelper.EscapeString(F0502YEONNO) & "', '" & MySqlHelper.EscapeString(F0502SIMSAGUBUN) & "', '" & MySqlHelper.EscapeString(F0502DAMDANGBUSEO) & "', '" & MySqlHelper.EscapeString(F0502DAMDANGJO) & "', "
        ' From SWHANKUMAK onward, the amounts and counts are concatenated bare, with no quotes or
        ' escaping. This relies on the IsNumeric pass having left each one as numeric text.
        EdiSql = EdiSql & " '" & MySqlHelper.EscapeString(F0502DAMDANGJA) & "', '" & MySqlHelper.EscapeString(F0502DAMDANGNUMBER) & "', '" & MySqlHelper.EscapeString(F0502WORKNAME) & "', '" & MySqlHelper.EscapeString(F0502DAMDANGTEL) & "', " & F0502SWHANKUMAK & ", " & F0502SADDKUMAK & ", " & F0502SCHONGKUMAK & ", "
        EdiSql = EdiSql & " " & F0502SBONKUMAK & ", " & F0502SDAEBULKUMAK & ", " & F0502SJANGKUMAK & ", " & F0502SCHUNGKUMAK & ", " & F0502SBCHUNG & ", " & F0502SSIMSAKUMAK & ", " & F0502SCHONG & ", " & F0502SSUTAKKUMAK & ", "
        EdiSql = EdiSql & " " & F0502SWHAKINGUNSU & ", " & F0502SGUNSU & ", " & F0502JWHANKUMAK & ", " & F0502JADDKUMAK & ", " & F0502JCHONGKUMAK & ", " & F0502JBONKUMAK & ", " & F0502JDAEBULKUMAK & ", " & F0502JJANGKUMAK & ", "
        EdiSql = EdiSql & " " & F0502JCHUNGKUMAK & ", " & F0502JBCHUNG & ", " & F0502JSIMSAKUMAK & ", " & F0502JCHONG & ", " & F0502JSUTAKKUMAK & ", " & F0502JUNGSANCHAEK & ", " & F0502JWHAKINGUNSU & ", " & F0502JGUNSU & ", "
        ' Within the numeric run, the note, CHUNGGUNO and WORKCODE are the only quoted and escaped
        ' values. They must stay quoted to match their position in the column list.
        EdiSql = EdiSql & " " & F0502JUNGSANKUMAK & ", " & F0502JUNGSANGUNSU & ", '" & MySqlHelper.EscapeString(F0502CHAMGO) & "', '" & MySqlHelper.EscapeString(F0502CHUNGGUNO) & "', '" & MySqlHelper.EscapeString(F0502WORKCODE) & "', " & F0502SDRUGMARGIN & ", " & F0502SSCHONG & ", " & F0502JDRUGMARGIN & ", "
        EdiSql = EdiSql & " " & F0502JSCHONG & ", " & F0502IDRUGMARGIN & ", " & F0502SACHONGKUMAK & ", " & F0502JACHONGKUMAK & ", " & F0502SBHBONMINUS & ", " & F0502SBHBONADD & ", " & F0502SBHBONKUMAK & ", " & F0502JBHBONMINUS & ", "
        EdiSql = EdiSql & " " & F0502JBHBONADD & ", " & F0502JBHBONKUMAK & ", " & F0502SPBONMINUS & ", " & F0502SPBONADD & ", " & F0502SPCHONGKUMAK & ", " & F0502SPBONKUMAK & ", " & F0502SPCHUNGKUMAK & ", " & F0502SPBCHUNGKUMAK & ", "
        EdiSql = EdiSql & " " & F0502JPBONMINUS & ", " & F0502JPBONADD & ", " & F0502JPCHONGKUMAK & ", " & F0502JPBONKUMAK & ", " & F0502JPCHUNGKUMAK & ", " & F0502JPBCHUNGKUMAK & ", " & F0502SSBONMINUS & ", " & F0502SSBONADD & ", "
        ' The last value closes the list, and the two JS fields here match the final two columns.
        EdiSql = EdiSql & " " & F0502JSBONMINUS & ", " & F0502JSBONADD & " ) "

        ' The finished statement is passed to My_EXECUTE with the shared myCon connection and
        ' WSREC.DBDir. This method has no Try block of its own, and nothing is returned to the
        ' caller.
        My_EXECUTE(myCon, EdiSql, WSREC.DBDir)


    End Sub
End Class
