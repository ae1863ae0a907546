' Two private helpers of the data-move form. ReadFromJr copies one DataRow into a jrRecord passed
' ByRef, field by field, with numeric columns converted directly and text columns trimmed.
' MoveDataDayDisplay prepares the second sheet of sprDataMove for a per-day view: it adds one row
' and rebuilds one image column for each day in the MovR.sYmd to MovR.eYmd span. No state is
' shared between the two methods except the form's MovR and sprDataMove.
Imports cspModCommon
Imports cspCalculateStructure.clsCalculateStructure

Partial Public Class frmDataMove
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Numeric columns go through CDbl, CInt or CByte without a null check, so a DBNull there
    ''' raises InvalidCastException. Text columns use &amp; "", which turns DBNull into an empty
    ''' string before Trim.
    ''' </summary>
    Private Sub ReadFromJr(ByVal dR As DataRow, ByRef Jr As jrRecord)
        Jr.Auto = CDbl(dR("jr_auto"))
        Jr.Saup = GetStr(Trim(dR("jr_saup") & ""), 0)
        Jr.Weibgu = GetStr(Trim(dR("jr_weibgu") & ""), 0)
        Jr.Chart = GetStr(Trim(dR("jr_chart") & ""), 0)
        Jr.Yuhyung = GetStr(Trim(dR("jr_yuhyung") & ""), 0)
        Jr.Jinchal = GetStr(Trim(dR("jr_jinchal") & ""), 0)
        Jr.Dd = GetStr(Trim(dR("jr_dd") & ""), 0)
        Jr.Ymd = GetStr(Trim(dR("jr_ymd") & ""), 0)
        Jr.Chojae = GetStr(Trim(dR("jr_chojae") & ""), 0)
        Jr.Yewe = GetStr(Trim(dR("jr_yewe") & ""), 0)
        Jr.Time = GetStr(Trim(dR("jr_time") & ""), 0)
        Jr.Jy = GetStr(Trim(dR("jr_jy") & ""), 0)
        Jr.Gongje = GetStr(Trim(dR("jr_gongje") & ""), 0)
        Jr.Gongsang = GetStr(Trim(dR("jr_gongsang") & ""), 0)
        Jr.Toyak = CInt(dR("jr_toyak"))
        Jr.Chong = CDbl(dR("jr_chong"))
        Jr.Bon = CDbl(dR("jr_bon"))
        Jr.Chung = CDbl(dR("jr_chung"))
        Jr.Bigub = CDbl(dR("jr_bigupyeo"))
        Jr.Gyobu = CInt(dR("jr_gyobu"))
        ' CByte limits jr_chongto and jr_gigan to 0–255; a larger value raises OverflowException.
        Jr.Chongto = CByte(dR("jr_chongto"))
        Jr.Gigan = CByte(dR("jr_gigan"))
        Jr.ChkTime = GetStr(Trim(dR("jr_chktime") & ""), 0)
        Jr.Username = GetStr(Trim(dR("jr_username") & ""), 0)
        Jr.Suname = GetStr(Trim(dR("jr_suname") & ""), 0)

        ' The stored value goes through GetStr and then DecryptValue together with the row's
        ' trimmed jr_enctype. That same text is also kept unchanged in Jr.encType further down.
        Jr.Jumin = DecryptValue(GetStr(Trim(dR("jrjumin") & ""), 0), Trim(dR("jr_enctype") & ""))

        Jr.Sex = GetStr(Trim(dR("jr_sex") & ""), 0)
        Jr.Age = CInt(dR("jr_age"))
        Jr.SaupKiho = GetStr(Trim(dR("jr_saupkiho") & ""), 0)
        Jr.Jungno = GetStr(Trim(dR("jr_jungno") & ""), 0)
        Jr.Piboname = GetStr(Trim(dR("jr_piboname") & ""), 0)
        Jr.Jongbl = GetStr(Trim(dR("jr_jongbl") & ""), 0)
        Jr.Kwamok = GetStr(Trim(dR("jr_kwamok") & ""), 0)
        Jr.SisulKiho = GetStr(Trim(dR("jr_sisulkiho") & ""), 0)
        Jr.sjHuhyu = GetStr(Trim(dR("jr_sjhuhyu") & ""), 0)
        Jr.sjGubun = GetStr(Trim(dR("jr_sjgubun") & ""), 0)
        Jr.Stat = GetStr(Trim(dR("jr_stat") & ""), 0)
        Jr.Simsa = GetStr(Trim(dR("jr_simsa") & ""), 0)
        Jr.Gongdong = GetStr(Trim(dR("jr_gongdong") & ""), 0)
        Jr.Caltext = GetStr(Trim(dR("jr_caltext") & ""), 0)
        ' From here on, text fields are only trimmed and are not passed through GetStr.
        Jr.Jr1 = Trim(dR("jr_etc1") & "")
        Jr.Jr2 = Trim(dR("jr_etc2") & "")
        Jr.Jr3 = Trim(dR("jr_etc3") & "")
        Jr.Jr4 = Trim(dR("jr_etc4") & "")
        Jr.Jr5 = Trim(dR("jr_etc5") & "")
        Jr.DC = Trim(dR("jr_dc") & "")
        Jr.Vcode = Trim(dR("jr_vcode") & "")
        Jr.Np = Trim(dR("jr_np") & "")
        Jr.disNumber = Trim(dR("jr_disnumber") & "")
        Jr.teChongto = CInt(dR("jr_techongto"))

        Jr.inDate = Trim(dR("jr_indate") & "")
        Jr.docDate = Trim(dR("jr_docdate") & "")
        Jr.upDate = Trim(dR("jr_update") & "")
        Jr.dcDate = Trim(dR("jr_dcdate") & "")

        Jr.docUser = Trim(dR("jr_docuser") & "")
        Jr.upUser = Trim(dR("jr_upuser") & "")
        Jr.dcUser = Trim(dR("jr_dcuser") & "")

        Jr.inCert = Trim(dR("jr_incert") & "")
        Jr.docCert = Trim(dR("jr_doccert") & "")
        Jr.upCert = Trim(dR("jr_upcert") & "")
        Jr.dcCert = Trim(dR("jr_dccert") & "")

        Jr.Etc6 = Trim(dR("jr_etc6") & "")
        Jr.Etc7 = Trim(dR("jr_etc7") & "")
        Jr.Etc8 = Trim(dR("jr_etc8") & "")
        Jr.Etc9 = Trim(dR("jr_etc9") & "")
        Jr.Etc10 = Trim(dR("jr_etc10") & "")
        Jr.Etc11 = Trim(dR("jr_etc11") & "")

        Jr.Etc12 = Trim(dR("jr_etc12") & "")
        Jr.Etc13 = Trim(dR("jr_etc13") & "")
        Jr.Etc14 = Trim(dR("jr_etc14") & "")
        Jr.Etc15 = Trim(dR("jr_etc15") & "")

        Jr.encType = Trim(dR("jr_enctype") & "")
        Jr.Etc16 = Trim(dR("jr_etc16") & "")
        Jr.Etc17 = Trim(dR("jr_etc17") & "")
        Jr.Etc18 = Trim(dR("jr_etc18") & "")
        Jr.Etc19 = Trim(dR("jr_etc19") & "")
        Jr.Etc20 = Trim(dR("jr_etc20") & "")

        Jr.birthDay = Trim(dR("jr_birthday") & "")
        Jr.skCode = Trim(dR("jr_skcode") & "")
        Jr.skKwamok = Trim(dR("jr_skkwamok") & "")
        Jr.bohunGubun = Trim(dR("jr_bohungubun") & "")
        Jr.Pulv = Trim(dR("jr_pulv") & "")

        Jr.Etc21 = Trim(dR("jr_etc21") & "")
        Jr.Etc22 = Trim(dR("jr_etc22") & "")
        Jr.Etc23 = Trim(dR("jr_etc23") & "")
        Jr.Etc24 = Trim(dR("jr_etc24") & "")
        Jr.Etc25 = Trim(dR("jr_etc25") & "")

        Jr.herbs = Trim(dR("jr_herbs") & "")
        Jr.ReIn = Trim(dR("jr_rein") & "")

        Jr.Etc26 = Trim(dR("jr_etc26") & "")
        Jr.Etc27 = Trim(dR("jr_etc27") & "")
        Jr.Etc28 = Trim(dR("jr_etc28") & "")
        Jr.Etc29 = Trim(dR("jr_etc29") & "")
        Jr.Etc30 = Trim(dR("jr_etc30") & "")


    End Sub


    ' 날짜별 진료실적 화면으로 Display만 Set
    Private Sub MoveDataDayDisplay(Optional jr As jrRecord = Nothing)

        ' Builds only the sheet's layout, not its cell values.
        Dim strSdate As String
        Dim arrDd As DateTime
        Dim z As Integer
        Dim cnt As Integer, CntMax As Integer

        Dim iCol As Integer


        ' 내원(입원,외래)환자 기본사항 Sheet Display 

        strSdate = Format(Val(MovR.sYmd), "0000-00-00")
        ' The sYmd digits are formatted as "0000-00-00" before parsing, so sYmd must hold an
        ' eight-digit date. Otherwise DateTime.Parse throws FormatException.
        arrDd = DateTime.Parse(strSdate) 'strSdate :: "yyyy-MM-dd" 기준


        ' CntMax is the number of days from sYmd to eYmd. For example, if eYmd is three days after
        ' sYmd, CntMax is 3, which gives four day columns (indexes 8 to 11).
        CntMax = CInt(DateDiff("d", Format(Val(MovR.sYmd), "0000-00-00"), Format(Val(MovR.eYmd), "0000-00-00")))

        With sprDataMove.Sheets(1)
            ' Each call appends one row to the sheet, so repeated calls accumulate rows.
            .RowCount += 1
        End With

        With sprDataMove.Sheets(1)
            ' Cutting the count back to 8 first drops any day columns left from an earlier call.
            ' Columns 0–7 are kept, and the day columns are then recreated from scratch for the
            ' current span.
            .Columns.Count = 8
            ' With the example CntMax of 3, the column count becomes 12.
            .Columns.Count = 8 + CntMax + 1

            ' The column range is inclusive at both ends, so it covers every day column, including
            ' the one for eYmd.
            .Columns(8, 8 + CntMax).Width = 30

            For iCol = 8 To 8 + CntMax

                ' A new ImageCellType is created for each column rather than one shared instance.
                ' Each one tiles its image and is centred both ways.
                Dim objImg = New FarPoint.Win.Spread.CellType.ImageCellType
                objImg.Style = FarPoint.Win.RenderStyle.Tile

                .Columns(iCol).CellType = objImg
                .Columns(iCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                .Columns(iCol).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

            Next

            ' These columns are located by name, so renaming any of the three breaks this lookup.
            .Columns(.Columns("입원일자").Index).Visible = False
            .Columns(.Columns("청구시작일").Index).Visible = False
            .Columns(.Columns("청구종료일").Index).Visible = False

        End With

    End Sub


End Class
