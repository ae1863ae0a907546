' Converts one DataRow of the gs, ge or gc table into the matching record structure, reading each
' column by its prefixed name. Text columns pass through the & "" idiom before Trim, so a DBNull
' value becomes an empty string rather than an error. Numeric columns go through CInt or CDbl,
' which throw on DBNull or non-numeric text, so those columns must hold values. The gs and ge
' readers also copy some Etc columns into named fields, and the gs reader falls back to
' skMyungSeek when its name column is blank.
Partial Module modCheck
    ''' <summary>
    ''' The oHanbang flag is used only for the fallback name lookup below; every other value comes
    ''' straight from the row.
    ''' </summary>
    Public Function gsReadFromRs(ByVal dR As DataRow, ByVal oHanbang As Boolean) As cspCalculateStructure.clsCalculateStructure.gsRecord
        gsReadFromRs = New cspCalculateStructure.clsCalculateStructure.gsRecord
        With gsReadFromRs
            ' Initialize runs before any column is read, so each value assigned below overwrites
            ' whatever it set.
            .Initialize()
            .Week = Trim(dR("gs_week") & "")
            .Section = Trim(dR("gs_section") & "")
            .Saup = Trim(dR("gs_saup") & "")
            .Weibgu = Trim(dR("gs_weibgu") & "")
            .Chart = Trim(dR("gs_chart") & "")
            .Yuhyung = Trim(dR("gs_yuhyung") & "")
            .ackGubun = Trim(dR("gs_ackgubun") & "")
            .Inymd = Trim(dR("gs_inymd") & "")
            ' CInt rounds a fractional value to the nearest integer, with halves going to the even
            ' neighbour, so 2.5 becomes 2.
            .giDup = CInt(dR("gs_gidup"))
            .Dup = CInt(dR("gs_dup"))
            .skCode = Trim(dR("gs_skcode") & "")
            .specialCode = Trim(dR("gs_specialcode") & "")
            .Sanghae = Trim(dR("gs_sanghae") & "")
            .skGubun = Trim(dR("gs_skgubun") & "")
            .Susul = Trim(dR("gs_susul") & "")
            .Kwamok = Trim(dR("gs_kwamok") & "")
            .Ymd = Trim(dR("gs_ymd") & "")
            .Chakgyungro = Trim(dR("gs_chakgyungro") & "")
            .Ibgyungro = Trim(dR("gs_ibgyungro") & "")
            .Result = Trim(dR("gs_result") & "")
            .yulAek = Trim(dR("gs_yulaek") & "")
            .Sutak = Trim(dR("gs_sutak") & "")
            .Etc1 = Trim(dR("gs_etc1") & "")
            ' Etc1 through Etc4 double as docKind, docMeonheo, skMyung and Part, so both names
            ' hold the same trimmed text.
            .docKind = .Etc1
            .Etc2 = Trim(dR("gs_etc2") & "")
            .docMeonheo = .Etc2
            .Etc3 = Trim(dR("gs_etc3") & "")
            .skMyung = .Etc3
            .Etc4 = Trim(dR("gs_etc4") & "")
            .Part = .Etc4
            .Etc5 = Trim(dR("gs_etc5") & "")

            ' A blank Etc3 is filled by skMyungSeek from skCode and Ymd. For example, "   " trims
            ' to "", so the looked-up name replaces it.
            If Trim(.Etc3) = "" Then
                .Etc3 = skMyungSeek(.skCode, .Ymd, oHanbang)
            End If
            ' skMyung was copied from Etc3 before the fallback, so it is assigned again here to
            ' pick up a looked-up name.
            .skMyung = .Etc3
        End With
    End Function
    ''' <summary>
    ''' The ge reader has no lookup; only Etc1 and Etc2 get named copies, as Gu and bonGubun.
    ''' </summary>
    Public Function geReadFromRs(ByVal dR As DataRow) As cspCalculateStructure.clsCalculateStructure.geRecord
        geReadFromRs = New cspCalculateStructure.clsCalculateStructure.geRecord
        With geReadFromRs
            .Initialize()
            .Week = Trim(dR("ge_week") & "")
            .Section = Trim(dR("ge_section") & "")
            .Saup = Trim(dR("ge_saup") & "")
            .Weibgu = Trim(dR("ge_weibgu") & "")
            .Chart = Trim(dR("ge_chart") & "")
            .Yuhyung = Trim(dR("ge_yuhyung") & "")
            .ackGubun = Trim(dR("ge_ackgubun") & "")
            .Inymd = Trim(dR("ge_inymd") & "")
            .giDup = CInt(dR("ge_gidup"))
            .Ymd = Trim(dR("ge_ymd") & "")
            .Gyobu = Trim(dR("ge_gyobu") & "")
            .Dup = CInt(dR("ge_dup"))
            .ysCode = Trim(dR("ge_yscode") & "")
            .Ilsu = CInt(dR("ge_ilsu"))
            .jojeHaesu = CInt(dR("ge_jojehaesu"))
            .yCode = Trim(dR("ge_ycode") & "")
            .Yewe = Trim(dR("ge_yewe") & "")
            .ysMyung = Trim(dR("ge_ysmyung") & "")
            .Yakgu = Trim(dR("ge_yakgu") & "")
            ' Ilto keeps fractions as a Double, while Haesu and Chongto below are rounded to
            ' integers by CInt.
            .Ilto = CDbl(dR("ge_ilto"))
            .Haesu = CInt(dR("ge_haesu"))
            .Chongto = CInt(dR("ge_chongto"))
            .yulAek = Trim(dR("ge_yulaek") & "")
            .Sutak = Trim(dR("ge_sutak") & "")
            .Etc1 = Trim(dR("ge_etc1") & "")
            .Gu = .Etc1
            .Etc2 = Trim(dR("ge_etc2") & "")
            .bonGubun = .Etc2
            .Etc3 = Trim(dR("ge_etc3") & "")
            .Etc4 = Trim(dR("ge_etc4") & "")
            .Etc5 = Trim(dR("ge_etc5") & "")
        End With
    End Function
    ''' <summary>
    ''' The gc reader copies all five Etc columns without giving them any other field names.
    ''' </summary>
    Public Function gcReadFromRs(ByVal dR As DataRow) As cspCalculateStructure.clsCalculateStructure.gcRecord
        gcReadFromRs = New cspCalculateStructure.clsCalculateStructure.gcRecord
        With gcReadFromRs
            .Initialize()
            .Week = Trim(dR("gc_week") & "")
            .Section = Trim(dR("gc_section") & "")
            .Saup = Trim(dR("gc_saup") & "")
            .Weibgu = Trim(dR("gc_weibgu") & "")
            .Chart = Trim(dR("gc_chart") & "")
            .Yuhyung = Trim(dR("gc_yuhyung") & "")
            .ackGubun = Trim(dR("gc_ackgubun") & "")
            .Inymd = Trim(dR("gc_inymd") & "")
            .giDup = CInt(dR("gc_gidup"))
            .Dup = CInt(dR("gc_dup"))
            .spGubun = Trim(dR("gc_spgubun") & "")
            .spCode = Trim(dR("gc_spcode") & "")
            ' gnDup is read with CInt like giDup and Dup, so a DBNull in any of these three
            ' columns makes the conversion throw.
            .gnDup = CInt(dR("gc_gndup"))
            .Ymd = Trim(dR("gc_ymd") & "")
            .Chamgo = Trim(dR("gc_chamgo") & "")
            .yulAek = Trim(dR("gc_yulaek") & "")
            .Sutak = Trim(dR("gc_sutak") & "")
            .Etc1 = Trim(dR("gc_etc1") & "")
            .Etc2 = Trim(dR("gc_etc2") & "")
            .Etc3 = Trim(dR("gc_etc3") & "")
            .Etc4 = Trim(dR("gc_etc4") & "")
            .Etc5 = Trim(dR("gc_etc5") & "")
        End With
    End Function
End Module
