Option Strict Off
Option Explicit On

Imports DevComponents.DotNetBar.Controls
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports FarPoint.Win.Spread.Model
Imports cspCalculate.ClsCalculate
Imports cspCalculateStructure.clsCalculateStructure
Imports cspModCommon.modCommon
Imports cspModCommon.csCombo
Imports cspModCommon.csSpread
Imports cspControls.csRangeNumAll
Imports cspDrawPrint
Imports cspCalculate

Partial Public Class frmCheck
    Inherits DevComponents.DotNetBar.OfficeForm
#Region "환자명단에 승인환자,원외처방,적용인원,적용제외,입원환자 장기미청구,검색이력 건수 표시"
    ''' <summary>
    ''' Loads the patient list grid (sprChart) for the selected claim scope. It builds one SQL
    ''' string from form-level filter values: the outpatient path (dbWeibgu "2") reads the dbJr
    ''' table, and the inpatient path joins it with ich, with the dbGubun code picking a branch. The
    ''' query runs through My_SELECT. Each result row is copied into a checkSubjectListRecord and
    ''' then written to grid cells, colored by its review flags. The row count goes to txtTotalCount
    ''' and the count of reviewed rows to txtEndCount. Any exception is shown with Msg instead of
    ''' being rethrown.
    ''' </summary>
    Private Sub targetListLoad()
        ' Counts source rows whose simsaEnd is "1". It starts at the Integer default of 0 and is
        ' shown in txtEndCount at the end.
        Dim rowI As Integer
        Dim addQuery As String
        Dim dRow As DataRow
        Dim DT As DataTable
        Dim rowCnt As Integer
        ' Holds the combo's selected value. In the outpatient B branch, the general outpatient
        ' branch and the "04" branch it becomes a filter on jr_chojae codes B and C.
        Dim inChojae As String

        ' One record is reused for every result row, so each loop pass calls Initialize before
        ' filling it.
        Dim checkSubjectListRec As checkSubjectListRecord
        Dim jrDbName As String
        ' bChart is the chart of the current row and pChart the chart of the previous grid row. In
        ' the outpatient "08" grouping they decide whether a source row opens a new grid row or
        ' extends the current one.
        Dim bChart As String
        Dim pChart As String
        Dim sDate As String

        ' Receives WSREC.Setup155 in the branches that filter on subject code "03". It selects
        ' which column holds that code: jr_skkwamok for "1" or "2", jr_kwamok for any other value.
        Dim sayu As String
        Dim chojae As String

        DT = Nothing
        addQuery = ""
        rowCnt = 0
        sayu = ""
        chojae = ""
        sDate = ""
        ' Read once before the grid is cleared, so the filter reflects the combo at the moment
        ' loading starts, not any change made while DoEvents runs later.
        inChojae = csCombo.SelectedValue(cmbCheckEx)
        ' Clears every row before querying, so an early Exit Sub (no rows, a blocked branch, or
        ' cancellation) leaves the grid empty rather than showing the previous list.
        With sprChart.ActiveSheet
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 0
        End With
        pnlListCenter.Visible = False
        lblChasuMessage.Text = ""
        Try
            ' Database name used to qualify the outpatient table and passed as My_SELECT's third
            ' argument. It is JinryoDir plus dbSaup, replaced by MisDir plus dbSaup when dbYh is
            ' "H". The inpatient queries name it and ich without this prefix.
            jrDbName = modCommon.WSREC.JinryoDir & dbSaup

            If UCase(dbYh) = "H" Then
                jrDbName = modCommon.WSREC.MisDir & dbSaup
            End If

            ' The outpatient branches all select the same ten columns. They fill ldrggubun,
            ' ldrgindex, itvcode and itsanghae with empty literals so the loop can read them
            ' without checking which path ran. They do not return ibymd, jabo or kwamok, which the
            ' loop only reads when dbWeibgu is "1".
            If Trim(dbWeibgu) = "2" Then
                ' A B request whose start and end yuhyung differ covers a range, so this branch
                ' filters with jr_yuhyung < '06' instead of one exact code.
                If UCase(dbGubun) = "B" And Trim(dbSYuhyung) <> Trim(dbEYuhyung) Then '외래전자
                    ' DISTINCT collapses duplicate rows from the dbJr table that agree on all
                    ' selected columns. Two rows for the same chart and day still both appear if
                    ' simsa or etc20 differ.
                    addQuery = " SELECT DISTINCT jr_chart AS chart, jr_yuhyung AS yuhyung, jr_suname AS suname, jr_ymd AS ymd, jr_simsa AS simsaend, jr_etc20 AS checkend, '' AS ldrggubun, '' AS ldrgindex, " _
                     & " '' AS itvcode, '' AS itsanghae "
                    addQuery = addQuery & " FROM " & jrDbName & "." & dbJr & " "
                    addQuery = addQuery & " WHERE jr_saup = '" & dbSaup & "' "
                    addQuery = addQuery & " AND jr_weibgu = '" & dbWeibgu & "' "
                    addQuery = addQuery & " AND jr_yuhyung < '06' "
                    If Trim(dbStartChart) <> "" Then
                        addQuery = addQuery & " AND jr_chart >= '" & dbStartChart & "' "
                        addQuery = addQuery & " AND jr_chart <= '" & dbEndChart & "' "
                    End If
                    ' dbYm is a six-digit year-month string. Because every value has the same
                    ' width, string comparison orders months the same way numbers would. The
                    ' second excluded chojae code switches from 'I' to 'E' at this cutoff month.
                    If Trim(dbYm) >= "201204" Then
                        addQuery = addQuery & " AND jr_chojae <> '8' AND jr_chojae <> 'E' "
                    Else
                        addQuery = addQuery & " AND jr_chojae <> '8' AND jr_chojae <> 'I' "
                    End If
                    ' From this month on, rows with jr_np '2' are dropped only when jr_etc14 sorts
                    ' below '1' as text, for example empty or '0'. Rows with jr_np '2' and
                    ' jr_etc14 '1' or higher stay.
                    If Trim(dbYm) >= "201409" Then
                        addQuery = addQuery & " AND NOT(jr_np = '2' AND jr_etc14 < '1') "
                    End If
                    addQuery = addQuery & " AND jr_gongsang <> '7' "
                    addQuery = addQuery & " AND jr_jongbl <> '9' "
                    ' dbWeek is compared as text. When it is empty or "0", no day bounds are
                    ' added, so the outpatient query has no date condition beyond what the dbJr
                    ' table itself holds.
                    If Trim(dbWeek) > "0" Then
                        addQuery = addQuery & " AND jr_ymd >= '" & dbSymd & "' "
                        addQuery = addQuery & " AND jr_ymd <= '" & dbEymd & "' "
                    End If
                    If Trim(dbYm) >= "201703" Then
                        ' Opens two parentheses that the clause below closes with three, the third
                        ' closing its NOT. Rows with yuhyung other than '05' pass untouched. Rows
                        ' with '05' are dropped only when they fall before the cutoff day and
                        ' carry subject '03'. Edits here must keep the parentheses balanced across
                        ' both string pieces.
                        addQuery = addQuery & " AND ( jr_yuhyung <> '05' OR ( jr_yuhyung = '05' "
                        sayu = Trim(WSREC.Setup155)

                        ' Setup155 "1" or "2" compares the subject code in jr_skkwamok; any other
                        ' value, including empty, compares jr_kwamok. The same switch appears in
                        ' the N branch and the general branch.
                        Select Case sayu
                            Case "1", "2"
                                addQuery = addQuery & " AND NOT( jr_ymd < '20170313' AND jr_skkwamok = '03' ))) " '외래
                            Case Else
                                addQuery = addQuery & " AND NOT( jr_ymd < '20170313' AND jr_kwamok = '03' ))) " '외래
                        End Select
                    End If
                    ' Applies only when dbYm reaches the cutoff month and both Setup238 and
                    ' Setup50 are "Y". A row with chojae B or C is excluded if jr_etc17 is
                    ' non-empty and either its first six characters or the two characters at SQL
                    ' positions 21 and 22 are not all zeros.
                    If Trim(dbYm) >= "201708" And UCase(WSREC.Setup238) = "Y" And UCase(WSREC.Setup50) = "Y" Then '의료급여 및 차상위 장애인 입력 처리 변경일자
                        addQuery = addQuery & " AND NOT( jr_chojae IN ( 'B', 'C' ) AND jr_etc17 <> '' AND (LEFT(jr_etc17, 6) <> '000000' OR MID(jr_etc17, 21, 2) <> '00')) "
                    End If
                    '2009년 05월부터 조제료 초재진 구분
                    chojae = Trim(inChojae)
                    ' "1" keeps only chojae B or C, and "2" keeps everything except B and C. Any
                    ' other combo value, such as empty, adds no chojae restriction.
                    Select Case chojae
                        Case "1"
                            addQuery = addQuery & " AND jr_chojae IN ( 'B', 'C' ) "
                        Case "2"
                            addQuery = addQuery & " AND NOT( jr_chojae IN ( 'B', 'C' ) ) "
                    End Select
                    ' The ORDER BY on yuhyung and then chart puts rows of one chart next to each
                    ' other within a yuhyung. The "08" grouping in the loop below relies on that
                    ' order to merge consecutive rows of a chart.
                    addQuery = addQuery & " AND jr_herbs <> '1' " '한약재 제외함
                    addQuery = addQuery & " AND jr_dc <> '1' "
                    addQuery = addQuery & " ORDER BY jr_yuhyung ASC, jr_chart ASC "
                ElseIf UCase(dbGubun) = "N" Then '외래 정신과 정액
                    ' This code is blocked from this month on. The method returns here with the
                    ' grid already cleared and the count boxes unchanged.
                    If Trim(dbYm) >= "201704" Then
                        Msg("의료급여 외래 정신과정액은 2017년 3월 13일부터 사용할 수 없습니다.!!의료급여 외래로 검색하세요.!!")
                        Exit Sub
                    End If
                    addQuery = " SELECT DISTINCT jr_chart AS chart, jr_yuhyung AS yuhyung, jr_suname AS suname, jr_ymd AS ymd, jr_simsa AS simsaend, jr_etc20 AS checkend, '' AS ldrggubun, '' AS ldrgindex, " _
                         & " '' AS itvcode, '' AS itsanghae "
                    addQuery = addQuery & " FROM " & jrDbName & "." & dbJr & " "
                    addQuery = addQuery & " WHERE jr_saup = '" & dbSaup & "' "
                    addQuery = addQuery & " AND jr_weibgu = '" & dbWeibgu & "' "
                    addQuery = addQuery & " AND jr_yuhyung = '05' "
                    If Trim(dbStartChart) <> "" Then
                        addQuery = addQuery & " AND jr_chart >= '" & dbStartChart & "' "
                        addQuery = addQuery & " AND jr_chart <= '" & dbEndChart & "' "
                    End If
                    If Trim(dbYm) >= "201204" Then
                        addQuery = addQuery & " AND jr_chojae <> '8' AND jr_chojae <> 'E' "
                    Else
                        addQuery = addQuery & " AND jr_chojae <> '8' AND jr_chojae <> 'I' "
                    End If
                    If Trim(dbYm) >= "201409" Then
                        addQuery = addQuery & " AND NOT(jr_np = '2' AND jr_etc14 < '1') "
                    End If
                    addQuery = addQuery & " AND jr_jongbl <> '9' "
                    If Trim(dbWeek) > "0" Then
                        addQuery = addQuery & " AND jr_ymd >= '" & dbSymd & "' "
                        addQuery = addQuery & " AND jr_ymd <= '" & dbEymd & "' "
                    End If
                    ' This is the reverse of the B branch filter. Here the query keeps only
                    ' yuhyung '05' rows before the cutoff day with subject '03', which are exactly
                    ' the rows the B and general branches exclude.
                    If Trim(dbYm) >= "201703" Then
                        sayu = Trim(WSREC.Setup155)
                        Select Case sayu
                            Case "1", "2"
                                addQuery = addQuery & " AND jr_ymd < '20170313' AND jr_skkwamok = '03' " '정신과정액  외래
                            Case Else
                                addQuery = addQuery & " AND jr_ymd < '20170313' AND jr_kwamok = '03' " '정신과정액  외래
                        End Select
                    End If
                    If Trim(dbYm) >= "201708" And UCase(WSREC.Setup238) = "Y" And UCase(WSREC.Setup50) = "Y" Then '의료급여 및 차상위 장애인 입력 처리 변경일자
                        addQuery = addQuery & " AND NOT( jr_chojae IN ( 'B', 'C' ) AND jr_etc17 <> '' AND (LEFT(jr_etc17, 6) <> '000000' OR MID(jr_etc17, 21, 2) <> '00') ) "
                    End If
                    addQuery = addQuery & " AND jr_herbs <> '1' " '한약재 제외함
                    addQuery = addQuery & " AND jr_dc <> '1' "
                    addQuery = addQuery & " ORDER BY jr_yuhyung ASC, jr_chart ASC "
                ElseIf UCase(dbGubun) = "T" Then '처치 (정액)
                    ' Selects yuhyung '05' rows with jr_np '2'. It has no dbYm-dependent np/etc14
                    ' or subject filters and no chojae combo filter.
                    addQuery = " SELECT DISTINCT jr_chart AS chart, jr_yuhyung AS yuhyung, jr_suname AS suname, jr_ymd AS ymd, jr_simsa AS simsaend, jr_etc20 AS checkend, '' AS ldrggubun, '' AS ldrgindex, " _
                      & " '' AS itvcode, '' AS itsanghae "
                    addQuery = addQuery & " FROM " & jrDbName & "." & dbJr & " "
                    addQuery = addQuery & " WHERE jr_saup = '" & dbSaup & "' "
                    addQuery = addQuery & " AND jr_weibgu = '" & dbWeibgu & "' "
                    addQuery = addQuery & " AND jr_yuhyung = '05' "
                    If Trim(dbStartChart) <> "" Then
                        addQuery = addQuery & " AND jr_chart >= '" & dbStartChart & "' "
                        addQuery = addQuery & " AND jr_chart <= '" & dbEndChart & "' "
                    End If
                    If Trim(dbYm) >= "201204" Then
                        addQuery = addQuery & " AND jr_chojae <> '8' AND jr_chojae <> 'E' "
                    Else
                        addQuery = addQuery & " AND jr_chojae <> '8' AND jr_chojae <> 'I' "
                    End If
                    addQuery = addQuery & " AND jr_jongbl <> '9' "
                    If Trim(dbWeek) > "0" Then
                        addQuery = addQuery & " AND jr_ymd >= '" & dbSymd & "' "
                        addQuery = addQuery & " AND jr_ymd <= '" & dbEymd & "' "
                    End If
                    addQuery = addQuery & " AND jr_np = '2' " '정액
                    If Trim(dbYm) >= "201708" And UCase(WSREC.Setup238) = "Y" And UCase(WSREC.Setup50) = "Y" Then '의료급여 및 차상위 장애인 입력 처리 변경일자
                        addQuery = addQuery & " AND NOT( jr_chojae IN ( 'B', 'C' ) AND jr_etc17 <> '' AND (LEFT(jr_etc17, 6) <> '000000' OR MID(jr_etc17, 21, 2) <> '00') ) "
                    End If
                    addQuery = addQuery & " AND jr_herbs <> '1' " '한약재 제외함
                    addQuery = addQuery & " AND jr_dc <> '1' "
                    addQuery = addQuery & " ORDER BY jr_yuhyung ASC, jr_chart ASC "
                ElseIf UCase(dbGubun) = "S" Then
                    ' The outpatient S and F branches split yuhyung '08' rows by jr_sjhuhyu: S
                    ' takes values other than '9' and F takes '9'. Neither adds the dbWeek day
                    ' bounds or the jr_jongbl filter.
                    addQuery = " SELECT DISTINCT jr_chart AS chart, jr_yuhyung AS yuhyung, jr_suname AS suname, jr_ymd AS ymd, jr_simsa AS simsaend, jr_etc20 AS checkend, '' AS ldrggubun, '' AS ldrgindex, " _
                        & " '' AS itvcode, '' AS itsanghae "
                    addQuery = addQuery & " FROM " & jrDbName & "." & dbJr & " "
                    addQuery = addQuery & " WHERE jr_saup = '" & dbSaup & "' "
                    addQuery = addQuery & " AND jr_weibgu = '" & dbWeibgu & "' "
                    addQuery = addQuery & " AND jr_yuhyung = '08' " '외래 특수
                    If Trim(dbStartChart) <> "" Then
                        addQuery = addQuery & " AND jr_chart >= '" & dbStartChart & "' "
                        addQuery = addQuery & " AND jr_chart <= '" & dbEndChart & "' "
                    End If
                    If Trim(dbYm) >= "201204" Then
                        addQuery = addQuery & " AND jr_chojae <> '8' AND jr_chojae <> 'E' "
                    Else
                        addQuery = addQuery & " AND jr_chojae <> '8' AND jr_chojae <> 'I' "
                    End If
                    addQuery = addQuery & " AND jr_sjhuhyu <> '9' "
                    addQuery = addQuery & " AND jr_herbs <> '1' " '한약재 제외함
                    addQuery = addQuery & " AND jr_dc <> '1' "
                    addQuery = addQuery & " ORDER BY jr_yuhyung ASC, jr_chart ASC "
                ElseIf UCase(dbGubun) = "F" Then '제왕절개
                    addQuery = " SELECT DISTINCT jr_chart AS chart, jr_yuhyung AS yuhyung, jr_suname AS suname, jr_ymd AS ymd, jr_simsa AS simsaend, jr_etc20 AS checkend, '' AS ldrggubun, '' AS ldrgindex, " _
                         & " '' AS itvcode, '' AS itsanghae "
                    addQuery = addQuery & " FROM " & jrDbName & "." & dbJr & " "
                    addQuery = addQuery & " WHERE jr_saup = '" & dbSaup & "' "
                    addQuery = addQuery & " AND jr_weibgu = '" & dbWeibgu & "' "
                    addQuery = addQuery & " AND jr_yuhyung = '08' " '외래  특수
                    If Trim(dbStartChart) <> "" Then
                        addQuery = addQuery & " AND jr_chart >= '" & dbStartChart & "' "
                        addQuery = addQuery & " AND jr_chart <= '" & dbEndChart & "' "
                    End If
                    If Trim(dbYm) >= "201204" Then
                        addQuery = addQuery & " AND jr_chojae <> '8' AND jr_chojae <> 'E' "
                    Else
                        addQuery = addQuery & " AND jr_chojae <> '8' AND jr_chojae <> 'I' "
                    End If
                    addQuery = addQuery & " AND jr_sjhuhyu = '9' "
                    addQuery = addQuery & " AND jr_herbs <> '1' " '한약재 제외함
                    addQuery = addQuery & " AND jr_dc <> '1' "
                    addQuery = addQuery & " ORDER BY jr_yuhyung ASC, jr_chart ASC "
                ElseIf UCase(dbGubun) = "M" Then
                    ' Keeps only jr_gongsang '7', which the B and "04" branches exclude. Its
                    ' yuhyung bound is < '05', tighter than B's < '06'.
                    addQuery = " SELECT DISTINCT jr_chart AS chart, jr_yuhyung AS yuhyung, jr_suname AS suname, jr_ymd AS ymd, jr_simsa AS simsaend, jr_etc20 AS checkend, '' AS ldrggubun, '' AS ldrgindex, " _
                         & " '' AS itvcode, '' AS itsanghae "
                    addQuery = addQuery & " FROM " & jrDbName & "." & dbJr & " "
                    addQuery = addQuery & " WHERE jr_saup = '" & dbSaup & "' "
                    addQuery = addQuery & " AND jr_weibgu = '" & dbWeibgu & "' "
                    addQuery = addQuery & " AND jr_yuhyung < '05' "
                    If Trim(dbStartChart) <> "" Then
                        addQuery = addQuery & " AND jr_chart >= '" & dbStartChart & "' "
                        addQuery = addQuery & " AND jr_chart <= '" & dbEndChart & "' "
                    End If
                    If Trim(dbYm) >= "201204" Then
                        addQuery = addQuery & " AND jr_chojae <> '8' AND jr_chojae <> 'E' "
                    Else
                        addQuery = addQuery & " AND jr_chojae <> '8' AND jr_chojae <> 'I' "
                    End If
                    addQuery = addQuery & " AND jr_gongsang = '7' " '산재
                    If Trim(dbWeek) > "0" Then
                        addQuery = addQuery & " AND jr_ymd >= '" & dbSymd & "' "
                        addQuery = addQuery & " AND jr_ymd <= '" & dbEymd & "' "
                    End If
                    addQuery = addQuery & " AND jr_herbs <> '1' " '한약재 제외함
                    addQuery = addQuery & " AND jr_dc <> '1' "
                    addQuery = addQuery & " ORDER BY jr_yuhyung ASC, jr_chart ASC "
                ElseIf UCase(dbGubun) <> "C" Then '제증명료
                    If UCase(dbGubun) = "X" Then '모든내원환자 - 외래&원외
                        addQuery = " SELECT DISTINCT jr_chart AS chart, jr_yuhyung AS yuhyung, jr_suname AS suname, jr_ymd AS ymd, jr_simsa AS simsaend, jr_etc20 AS checkend, '' AS ldrggubun, '' AS ldrgindex, " _
                            & " '' AS itvcode, '' AS itsanghae "
                        addQuery = addQuery & " FROM " & jrDbName & "." & dbJr & " "
                        addQuery = addQuery & " WHERE jr_saup = '" & dbSaup & "' "
                        addQuery = addQuery & " AND jr_weibgu = '" & dbWeibgu & "' "
                        ' An empty dbYuhyung widens the filter to every yuhyung below '06'.
                        ' Otherwise the exact code is used. The X branch adds no chojae, jongbl or
                        ' gongsang exclusions.
                        If Trim(dbYuhyung) <> "" Then
                            addQuery = addQuery & " AND jr_yuhyung = '" & dbYuhyung & "' "
                        Else
                            addQuery = addQuery & " AND jr_yuhyung < '06' "
                        End If
                        If Trim(dbStartChart) <> "" Then
                            addQuery = addQuery & " AND jr_chart >= '" & dbStartChart & "' "
                            addQuery = addQuery & " AND jr_chart <= '" & dbEndChart & "' "
                        End If
                        ' Unlike the other outpatient branches, this etc17 condition has no NOT.
                        ' With the settings on, X keeps only the chojae B or C rows that have a
                        ' non-zero jr_etc17 instead of removing them.
                        If Trim(dbYm) >= "201708" And UCase(WSREC.Setup238) = "Y" And UCase(WSREC.Setup50) = "Y" Then '의료급여 및 차상위 장애인 입력 처리 변경일자
                            addQuery = addQuery & " AND ( jr_chojae IN ( 'B', 'C' ) AND jr_etc17 <> '' AND (LEFT(jr_etc17, 6) <> '000000' OR MID(jr_etc17, 21, 2) <> '00') ) "
                        End If
                        addQuery = addQuery & " AND jr_herbs <> '1' " '한약재 제외함
                        If Trim(dbWeek) > "0" Then
                            addQuery = addQuery & " AND jr_ymd >= '" & dbSymd & "' "
                            addQuery = addQuery & " AND jr_ymd <= '" & dbEymd & "' "
                        End If
                        addQuery = addQuery & " AND jr_dc <> '1' "
                        addQuery = addQuery & " ORDER BY jr_yuhyung ASC, jr_chart ASC "
                    ElseIf UCase(dbGubun) = "Q" Then '한약재
                        addQuery = " SELECT DISTINCT jr_chart AS chart, jr_yuhyung AS yuhyung, jr_suname AS suname, jr_ymd AS ymd, jr_simsa AS simsaend, jr_etc20 AS checkend, '' AS ldrggubun, '' AS ldrgindex, " _
                            & " '' AS itvcode, '' AS itsanghae "
                        addQuery = addQuery & " FROM " & jrDbName & "." & dbJr & " "
                        addQuery = addQuery & " WHERE jr_saup = '" & dbSaup & "' "
                        addQuery = addQuery & " AND jr_weibgu = '" & dbWeibgu & "' "
                        ' Q inverts the herb filter: it keeps only jr_herbs '1' rows for the exact
                        ' dbYuhyung, which every other outpatient branch removes.
                        addQuery = addQuery & " AND jr_yuhyung = '" & dbYuhyung & "' "
                        If Trim(dbStartChart) <> "" Then
                            addQuery = addQuery & " AND jr_chart >= '" & dbStartChart & "' "
                            addQuery = addQuery & " AND jr_chart <= '" & dbEndChart & "' "
                        End If
                        If Trim(dbYm) >= "201708" And UCase(WSREC.Setup238) = "Y" And UCase(WSREC.Setup50) = "Y" Then '의료급여 및 차상위 장애인 입력 처리 변경일자
                            addQuery = addQuery & " AND NOT( jr_chojae IN ( 'B', 'C' ) AND jr_etc17 <> '' AND (LEFT(jr_etc17, 6) <> '000000' OR MID(jr_etc17, 21, 2) <> '00') ) "
                        End If
                        If Trim(dbWeek) > "0" Then
                            addQuery = addQuery & " AND jr_ymd >= '" & dbSymd & "' "
                            addQuery = addQuery & " AND jr_ymd <= '" & dbEymd & "' "
                        End If
                        addQuery = addQuery & " AND jr_herbs = '1' "
                        addQuery = addQuery & " AND jr_dc <> '1' "
                        addQuery = addQuery & " ORDER BY jr_yuhyung ASC, jr_chart ASC "
                    ElseIf UCase(dbGubun) = "B" And Trim(dbYuhyung) = "04" Then '외래  물리
                        addQuery = " SELECT DISTINCT jr_chart AS chart, jr_yuhyung AS yuhyung, jr_suname AS suname, jr_ymd AS ymd, jr_simsa AS simsaend, jr_etc20 AS checkend, '' AS ldrggubun, '' AS ldrgindex, " _
                            & " '' AS itvcode, '' AS itsanghae "
                        addQuery = addQuery & " FROM " & jrDbName & "." & dbJr & " "
                        addQuery = addQuery & " WHERE jr_saup = '" & dbSaup & "' "
                        addQuery = addQuery & " AND jr_weibgu = '" & dbWeibgu & "' "
                        ' Although chosen for dbYuhyung "04", this filter matches every yuhyung
                        ' below '05', not only '04'.
                        addQuery = addQuery & " AND jr_yuhyung  < '05' "
                        If Trim(dbStartChart) <> "" Then
                            addQuery = addQuery & " AND jr_chart >= '" & dbStartChart & "' "
                            addQuery = addQuery & " AND jr_chart <= '" & dbEndChart & "' "
                        End If
                        If Trim(dbYm) >= "201204" Then
                            addQuery = addQuery & " AND jr_chojae <> '8' AND jr_chojae <> 'E' "
                        Else
                            addQuery = addQuery & " AND jr_chojae <> '8' AND jr_chojae <> 'I' "
                        End If
                        If Trim(dbYm) >= "201409" Then
                            addQuery = addQuery & " AND NOT(jr_np = '2' AND jr_etc14 < '1') "
                        End If
                        addQuery = addQuery & " AND jr_gongsang <> '7' "
                        If Trim(dbWeek) > "0" Then
                            addQuery = addQuery & " AND jr_ymd >= '" & dbSymd & "' "
                            addQuery = addQuery & " AND jr_ymd <= '" & dbEymd & "' "
                        End If
                        If Trim(dbYm) >= "201708" And UCase(WSREC.Setup238) = "Y" And UCase(WSREC.Setup50) = "Y" Then '의료급여 및 차상위 장애인 입력 처리 변경일자
                            addQuery = addQuery & " AND NOT( jr_chojae IN ( 'B', 'C' ) AND jr_etc17 <> '' AND (LEFT(jr_etc17, 6) <> '000000' OR MID(jr_etc17, 21, 2) <> '00') ) "
                        End If
                        '2009년 05월부터 조제료 초재진 구분
                        chojae = Trim(inChojae)
                        Select Case chojae
                            Case "1"
                                addQuery = addQuery & " AND jr_chojae IN ( 'B', 'C' ) "
                            Case "2"
                                addQuery = addQuery & " AND NOT( jr_chojae IN ( 'B', 'C' ) ) "
                        End Select

                        addQuery = addQuery & " AND jr_dc <> '1' "
                        addQuery = addQuery & " AND jr_herbs <> '1' " '한약재 제외함
                        addQuery = addQuery & " ORDER BY jr_yuhyung ASC, jr_chart ASC "
                    Else
                        addQuery = " SELECT DISTINCT jr_chart AS chart, jr_yuhyung AS yuhyung, jr_suname AS suname, jr_ymd AS ymd, jr_simsa AS simsaend, jr_etc20 AS checkend, '' AS ldrggubun, '' AS ldrgindex, " _
                            & " '' AS itvcode, '' AS itsanghae "
                        addQuery = addQuery & " FROM " & jrDbName & "." & dbJr & " "
                        addQuery = addQuery & " WHERE jr_saup = '" & dbSaup & "' "
                        addQuery = addQuery & " AND jr_weibgu = '" & dbWeibgu & "' "
                        ' General outpatient case with the exact dbYuhyung. Its subject-'03'
                        ' exclusion below is added only when dbYuhyung is "05", and unlike the B
                        ' branch it has no outer OR group.
                        addQuery = addQuery & " AND jr_yuhyung  = '" & dbYuhyung & "' "
                        If Trim(dbStartChart) <> "" Then
                            addQuery = addQuery & " AND jr_chart >= '" & dbStartChart & "' "
                            addQuery = addQuery & " AND jr_chart <= '" & dbEndChart & "' "
                        End If
                        If Trim(dbYm) >= "201204" Then
                            addQuery = addQuery & " AND jr_chojae <> '8' AND jr_chojae <> 'E' "
                        Else
                            addQuery = addQuery & " AND jr_chojae <> '8' AND jr_chojae <> 'I' "
                        End If
                        If Trim(dbYm) >= "201409" Then
                            addQuery = addQuery & " AND NOT(jr_np = '2' AND jr_etc14 < '1') "
                        End If
                        addQuery = addQuery & " AND jr_jongbl <> '9' "
                        If Trim(dbWeek) > "0" Then
                            addQuery = addQuery & " AND jr_ymd >= '" & dbSymd & "' "
                            addQuery = addQuery & " AND jr_ymd <= '" & dbEymd & "' "
                        End If
                        If Trim(dbYm) >= "201703" And Trim(dbYuhyung) = "05" Then
                            sayu = Trim(WSREC.Setup155)
                            Select Case sayu
                                Case "1", "2"
                                    addQuery = addQuery & " AND NOT( jr_ymd < '20170313' AND jr_skkwamok = '03' ) "
                                Case Else
                                    addQuery = addQuery & " AND NOT( jr_ymd < '20170313' AND jr_kwamok = '03' ) "
                            End Select
                        End If
                        If Trim(dbYm) >= "201708" And UCase(WSREC.Setup238) = "Y" And UCase(WSREC.Setup50) = "Y" Then '의료급여 및 차상위 장애인 입력 처리 변경일자
                            addQuery = addQuery & " AND NOT( jr_chojae IN ( 'B', 'C' ) AND jr_etc17 <> '' AND (LEFT(jr_etc17, 6) <> '000000' OR MID(jr_etc17, 21, 2) <> '00') ) "
                        End If
                        '2009년 05월부터 조제료 초재진 구분
                        chojae = Trim(inChojae)
                        Select Case chojae
                            Case "1"
                                addQuery = addQuery & " AND jr_chojae IN ( 'B', 'C' ) "
                            Case "2"
                                addQuery = addQuery & " AND NOT( jr_chojae IN ( 'B', 'C' ) ) "
                        End Select
                        addQuery = addQuery & " AND jr_herbs <> '1' " '한약재 제외함
                        addQuery = addQuery & " AND jr_dc <> '1' "
                        addQuery = addQuery & " ORDER BY jr_yuhyung ASC, jr_chart ASC "
                    End If
                End If

                ' Only the outpatient path passes the database name as a third argument. The
                ' inpatient calls below pass just the connection and query.
                DT = My_SELECT(myCon, addQuery, jrDbName)
            Else '입원전자

                ' Inpatient queries join it and ich on chart and admission date without DISTINCT.
                ' One admission can yield several rows, one per matching ich row, ordered by
                ' ch_startymd within each chart.
                If UCase(dbGubun) = "B" And Trim(dbSYuhyung) <> Trim(dbEYuhyung) Then '입원환자 전자
                    addQuery = " SELECT ch_chart AS chart, ch_yuhyung AS yuhyung, it_suname AS suname, ch_ibymd AS ibymd, ch_startymd AS startymd, ch_endymd AS endymd, " _
                        & " ch_simchk AS simsaend, ch_etc10 AS checkend, ch_jabo AS jabo, ch_kwamok AS kwamok, ch_etc4 AS ldrggubun, ch_etc9 AS ldrgindex, " _
                        & " ch_etc7 AS itvcode, ch_etc5 AS itsanghae "
                    addQuery = addQuery & " FROM it, ich "
                    addQuery = addQuery & " WHERE it_chart = ch_chart "
                    addQuery = addQuery & " AND it_ibymd = ch_ibymd "
                    addQuery = addQuery & " AND ch_saup = '" & dbSaup & "' "
                    If Trim(dbStartChart) <> "" Then
                        addQuery = addQuery & " AND ch_chart >= '" & dbStartChart & "' "
                        addQuery = addQuery & " AND ch_chart <= '" & dbEndChart & "' "
                    End If
                    addQuery = addQuery & " AND ch_yuhyung < '06' "
                    ' From this month on, two kinds of rows are removed: rows admitted before the
                    ' cutoff day that have a drgcode, and rows admitted on or after it with it_np
                    ' '4' and ch_etc4 '1'. Earlier months simply require an empty drgcode. The D
                    ' and O branches use the same test without NOT to keep these rows instead.
                    If Trim(dbYm) >= "201207" Then
                        addQuery = addQuery & " AND NOT (( it_ibymd < '20120701' AND it_drgcode <> '' ) "
                        addQuery = addQuery & " OR ( it_ibymd >= '20120701' AND it_np = '4' AND ch_etc4 = '1' )) "
                    Else
                        addQuery = addQuery & " AND it_drgcode = '' "
                    End If
                    addQuery = addQuery & " AND it_gongsang <> '7' "
                    addQuery = addQuery & " AND Left(ch_etc2, 1) <> '9' "
                    ' A non-empty dbSymd bounds ch_endymd by dbSymd and dbEymd. Otherwise LIKE
                    ' with dbYm plus '%' matches any ch_endymd starting with those six characters,
                    ' which is every day of that month. This path tests dbSymd, not dbWeek.
                    If Trim(dbSymd) <> "" Then
                        addQuery = addQuery & " AND ch_endymd >= '" & dbSymd & "' "
                        addQuery = addQuery & " AND ch_endymd <= '" & dbEymd & "' "
                    Else
                        addQuery = addQuery & " AND ch_endymd like '" & dbYm & "%' "
                    End If
                    addQuery = addQuery & " AND ch_gubun > '0' "
                    ' The ch_etc4 filter depends on settings. If Setup238 is "Y" and the first six
                    ' characters of Setup239 sort before dbYm, months below the literal use
                    ' it_etc2 <> '1', and later months use Setup104 to choose between <> '1' and <
                    ' '1'. Every other case uses < '1'. As text, a value '2' passes <> '1' but
                    ' fails < '1'.
                    If UCase(WSREC.Setup238) = "Y" Then
                        If Strings.Left(WSREC.Setup239, 6) < Trim(dbYm) Then
                            If Trim(dbYm) < "201109" Then
                                addQuery = addQuery & " AND it_etc2 <> '1' "
                            Else
                                If UCase(WSREC.Setup104) <> "Y" Then
                                    addQuery = addQuery & " AND ch_etc4 <> '1' "
                                Else
                                    addQuery = addQuery & " AND ch_etc4 < '1' "
                                End If
                            End If
                        Else
                            addQuery = addQuery & " AND ch_etc4 < '1' "
                        End If
                    Else
                        addQuery = addQuery & " AND ch_etc4 < '1' "
                    End If
                    ' Removes the yuhyung '05', jabo below '1', subject '03' rows, which are the
                    ' ones the N and P branches select.
                    addQuery = addQuery & " AND NOT ( ch_yuhyung = '05' AND ch_jabo < '1' AND ch_kwamok = '03' ) "
                    ' dbYh "H" keeps subject codes '80' and above, and any other value keeps codes
                    ' below '80', compared as text. The N and P branches skip this split because
                    ' they require subject '03'.
                    If UCase(dbYh) = "H" Then
                        addQuery = addQuery & " AND ch_kwamok >= '80' "
                    Else
                        addQuery = addQuery & " AND ch_kwamok < '80' "
                    End If
                    addQuery = addQuery & " ORDER BY ch_yuhyung ASC, ch_chart ASC,  ch_startymd ASC "

                    DT = My_SELECT(myCon, addQuery)
                ElseIf UCase(dbGubun) = "N" Then '입원 정신과 정액
                    addQuery = " SELECT ch_chart AS chart, ch_yuhyung AS yuhyung, it_suname AS suname, ch_ibymd AS ibymd, ch_startymd AS startymd, ch_endymd AS endymd, " _
                        & " ch_simchk AS simsaend, ch_etc10 AS checkend, ch_jabo AS jabo, ch_kwamok AS kwamok, ch_etc4 AS ldrggubun, ch_etc9 AS ldrgindex, " _
                        & " ch_etc7 AS itvcode, ch_etc5 AS itsanghae "
                    addQuery = addQuery & " FROM it, ich "
                    addQuery = addQuery & " WHERE it_chart = ch_chart "
                    addQuery = addQuery & " AND it_ibymd = ch_ibymd "
                    addQuery = addQuery & " AND ch_saup = '" & dbSaup & "' "
                    If Trim(dbStartChart) <> "" Then
                        addQuery = addQuery & " AND ch_chart >= '" & dbStartChart & "' "
                        addQuery = addQuery & " AND ch_chart <= '" & dbEndChart & "' "
                    End If
                    addQuery = addQuery & " AND ch_yuhyung = '05' "
                    If Trim(dbYm) >= "201207" Then
                        addQuery = addQuery & " AND NOT (( it_ibymd < '20120701' AND it_drgcode <> '' ) "
                        addQuery = addQuery & " OR ( it_ibymd >= '20120701' AND it_np = '4' AND ch_etc4 = '1' )) "
                    Else
                        addQuery = addQuery & " AND it_drgcode = '' "
                    End If
                    addQuery = addQuery & " AND Left(ch_etc2 , 1) <> '9' "
                    If UCase(WSREC.Setup238) = "Y" Then
                        If Strings.Left(WSREC.Setup239, 6) < Trim(dbYm) Then
                            If Trim(dbYm) < "201109" Then
                                addQuery = addQuery & " AND it_etc2 <> '1' "
                            Else
                                If UCase(WSREC.Setup104) <> "Y" Then
                                    addQuery = addQuery & " AND ch_etc4 <> '1' "
                                Else
                                    addQuery = addQuery & " AND ch_etc4 < '1' "
                                End If
                            End If
                        Else
                            addQuery = addQuery & " AND ch_etc4 < '1' "
                        End If
                    Else
                        addQuery = addQuery & " AND ch_etc4 < '1' "
                    End If
                    If Trim(dbSymd) <> "" Then
                        addQuery = addQuery & " AND ch_endymd >= '" & dbSymd & "' "
                        addQuery = addQuery & " AND ch_endymd <= '" & dbEymd & "' "
                    Else
                        addQuery = addQuery & " AND ch_endymd LIKE '" & dbYm & "%' "
                    End If
                    addQuery = addQuery & " AND ch_gubun > '0' "
                    addQuery = addQuery & " AND ch_jabo < '1' "
                    addQuery = addQuery & " AND ch_kwamok = '03' "
                    ' N and P share every other filter and split on it_np: N takes values other
                    ' than '2' and P takes '2'.
                    addQuery = addQuery & " AND it_np <> '2' "
                    addQuery = addQuery & " ORDER BY ch_yuhyung ASC, ch_chart ASC,  ch_startymd ASC "

                    DT = My_SELECT(myCon, addQuery)
                ElseIf UCase(dbGubun) = "P" Then '정액(정신 제외)
                    addQuery = " SELECT ch_chart AS chart, ch_yuhyung AS yuhyung, it_suname AS suname, ch_ibymd AS ibymd, ch_startymd AS startymd, ch_endymd AS endymd, " _
                        & " ch_simchk AS simsaend, ch_etc10 AS checkend, ch_jabo AS jabo, ch_kwamok AS kwamok, ch_etc4 AS ldrggubun, ch_etc9 AS ldrgindex, " _
                        & " ch_etc7 AS itvcode, ch_etc5 AS itsanghae "
                    addQuery = addQuery & " FROM it, ich "
                    addQuery = addQuery & " WHERE it_chart = ch_chart "
                    addQuery = addQuery & " AND it_ibymd = ch_ibymd "
                    addQuery = addQuery & " AND ch_saup = '" & dbSaup & "' "
                    If Trim(dbStartChart) <> "" Then
                        addQuery = addQuery & " AND ch_chart >= '" & dbStartChart & "' "
                        addQuery = addQuery & " AND ch_chart <= '" & dbEndChart & "' "
                    End If
                    addQuery = addQuery & " AND ch_yuhyung = '05' "
                    If Trim(dbYm) >= "201207" Then
                        addQuery = addQuery & " AND NOT (( it_ibymd < '20120701' AND it_drgcode <> '' ) "
                        addQuery = addQuery & " OR ( it_ibymd >= '20120701' AND it_np = '4' AND ch_etc4 = '1' )) "
                    Else
                        addQuery = addQuery & " AND it_drgcode = '' "
                    End If
                    addQuery = addQuery & " AND Left(ch_etc2 , 1) <> '9' "
                    If UCase(WSREC.Setup238) = "Y" Then
                        If Strings.Left(WSREC.Setup239, 6) < Trim(dbYm) Then
                            If Trim(dbYm) < "201109" Then
                                addQuery = addQuery & " AND it_etc2 <> '1' "
                            Else
                                If UCase(WSREC.Setup104) <> "Y" Then
                                    addQuery = addQuery & " AND ch_etc4 <> '1' "
                                Else
                                    addQuery = addQuery & " AND ch_etc4 < '1' "
                                End If
                            End If
                        Else
                            addQuery = addQuery & " AND ch_etc4 < '1' "
                        End If
                    Else
                        addQuery = addQuery & " AND ch_etc4 < '1' "
                    End If
                    If Trim(dbSymd) <> "" Then
                        addQuery = addQuery & " AND ch_endymd >= '" & dbSymd & "' "
                        addQuery = addQuery & " AND ch_endymd <= '" & dbEymd & "' "
                    Else
                        addQuery = addQuery & " AND ch_endymd LIKE '" & dbYm & "%' "
                    End If
                    addQuery = addQuery & " AND ch_gubun > '0' "
                    addQuery = addQuery & " AND ch_jabo < '1' "
                    addQuery = addQuery & " AND ch_kwamok = '03' "
                    addQuery = addQuery & " AND it_np = '2' "
                    addQuery = addQuery & " ORDER BY ch_yuhyung ASC, ch_chart ASC,  ch_startymd ASC "

                    DT = My_SELECT(myCon, addQuery)
                ElseIf UCase(dbGubun) = "D" Then '제왕절개
                    addQuery = " SELECT ch_chart AS chart, ch_yuhyung AS yuhyung, it_suname AS suname, ch_ibymd AS ibymd, ch_startymd AS startymd, ch_endymd AS endymd, " _
                        & " ch_simchk AS simsaend, ch_etc10 AS checkend, ch_jabo AS jabo, ch_kwamok AS kwamok, ch_etc4 AS ldrggubun, ch_etc9 AS ldrgindex, " _
                        & " ch_etc7 AS itvcode, ch_etc5 AS itsanghae "
                    addQuery = addQuery & " FROM it, ich "
                    addQuery = addQuery & " WHERE it_chart = ch_chart "
                    addQuery = addQuery & " AND it_ibymd = ch_ibymd "
                    addQuery = addQuery & " AND ch_saup = '" & dbSaup & "' "
                    If Trim(dbStartChart) <> "" Then
                        addQuery = addQuery & " AND ch_chart >= '" & dbStartChart & "' "
                        addQuery = addQuery & " AND ch_chart <= '" & dbEndChart & "' "
                    End If
                    addQuery = addQuery & " AND ch_yuhyung < '05' "
                    If Trim(dbYm) >= "201207" Then
                        addQuery = addQuery & " AND (( it_ibymd < '20120701' AND it_drgcode <> '' ) "
                        addQuery = addQuery & " OR ( it_ibymd >= '20120701' AND it_np = '4' AND ch_etc4 = '1' )) "
                    Else
                        addQuery = addQuery & " AND it_drgcode <> '' "
                    End If
                    addQuery = addQuery & " AND it_gongsang <> '7' "
                    If Trim(dbSymd) <> "" Then
                        addQuery = addQuery & " AND ch_endymd >= '" & dbSymd & "' "
                        addQuery = addQuery & " AND ch_endymd <= '" & dbEymd & "' "
                    Else
                        addQuery = addQuery & " AND ch_endymd like '" & dbYm & "%' "
                    End If
                    addQuery = addQuery & " AND ch_gubun > '0' "
                    If UCase(dbYh) = "H" Then
                        addQuery = addQuery & " AND ch_kwamok >= '80' "
                    Else
                        addQuery = addQuery & " AND ch_kwamok < '80' "
                    End If
                    addQuery = addQuery & " ORDER BY ch_yuhyung ASC, ch_chart ASC,  ch_startymd ASC "

                    DT = My_SELECT(myCon, addQuery)
                ElseIf UCase(dbGubun) = "L" Then
                    addQuery = " SELECT ch_chart AS chart, ch_yuhyung AS yuhyung, it_suname AS suname, ch_ibymd AS ibymd, ch_startymd AS startymd, ch_endymd AS endymd, " _
                        & " ch_simchk AS simsaend, ch_etc10 AS checkend, ch_jabo AS jabo, ch_kwamok AS kwamok, ch_etc4 AS ldrggubun, ch_etc9 AS ldrgindex, " _
                        & " ch_etc7 AS itvcode, ch_etc5 AS itsanghae "
                    addQuery = addQuery & " FROM it, ich "
                    addQuery = addQuery & " WHERE it_chart = ch_chart "
                    addQuery = addQuery & " AND it_ibymd = ch_ibymd "
                    addQuery = addQuery & " AND ch_saup = '" & dbSaup & "' "
                    If Trim(dbStartChart) <> "" Then
                        addQuery = addQuery & " AND ch_chart >= '" & dbStartChart & "' "
                        addQuery = addQuery & " AND ch_chart <= '" & dbEndChart & "' "
                    End If
                    If Trim(dbSYuhyung) <> Trim(dbEYuhyung) Then
                        addQuery = addQuery & " AND ch_yuhyung < '06' "
                    Else
                        addQuery = addQuery & " AND ch_yuhyung = '" & dbYuhyung & "' "
                    End If
                    If Trim(dbYm) >= "201207" Then
                        addQuery = addQuery & " AND NOT (( it_ibymd < '20120701' AND it_drgcode <> '' ) "
                        addQuery = addQuery & " OR ( it_ibymd >= '20120701' AND it_np = '4' AND ch_etc4 = '1' )) "
                    Else
                        addQuery = addQuery & " AND it_drgcode = '' "
                    End If
                    addQuery = addQuery & " AND it_gongsang <> '7' "
                    addQuery = addQuery & " AND it_etc2 = '1' "
                    addQuery = addQuery & " AND ch_etc4 IN ( '1', '2', '3' ) "
                    If Trim(dbSymd) <> "" Then
                        addQuery = addQuery & " AND ch_endymd >= '" & dbSymd & "' "
                        addQuery = addQuery & " AND ch_endymd <= '" & dbEymd & "' "
                    Else
                        addQuery = addQuery & " AND ch_endymd like '" & dbYm & "%' "
                    End If
                    addQuery = addQuery & " AND ch_gubun > '0' "
                    If UCase(dbYh) = "H" Then
                        addQuery = addQuery & " AND ch_kwamok >= '80' "
                    Else
                        addQuery = addQuery & " AND ch_kwamok < '80' "
                    End If
                    addQuery = addQuery & " ORDER BY ch_yuhyung ASC, ch_chart ASC,  ch_startymd ASC "

                    DT = My_SELECT(myCon, addQuery)
                ElseIf UCase(dbGubun) = "W" Then '완화의료수가
                    ' The W branch runs only when dbYm is a later month than Setup239's first six
                    ' characters. Otherwise the method shows a message and returns with the grid
                    ' empty.
                    If Strings.Left(WSREC.Setup239, 6) >= Trim(dbYm) Then
                        Msg("완화의료수가 적용월이 아닙니다.!!")
                        Exit Sub
                    End If
                    addQuery = " SELECT ch_chart AS chart, ch_yuhyung AS yuhyung, it_suname AS suname, ch_ibymd AS ibymd, ch_startymd AS startymd, ch_endymd AS endymd, " _
                        & " ch_simchk AS simsaend, ch_etc10 AS checkend, ch_jabo AS jabo, ch_kwamok AS kwamok, ch_etc4 AS ldrggubun, ch_etc9 AS ldrgindex, " _
                        & " ch_etc7 AS itvcode, ch_etc5 AS itsanghae "
                    addQuery = addQuery & " FROM it, ich "
                    addQuery = addQuery & " WHERE it_chart = ch_chart "
                    addQuery = addQuery & " AND it_ibymd = ch_ibymd "
                    addQuery = addQuery & " AND ch_saup = '" & dbSaup & "' "
                    If Trim(dbStartChart) <> "" Then
                        addQuery = addQuery & " AND ch_chart >= '" & dbStartChart & "' "
                        addQuery = addQuery & " AND ch_chart <= '" & dbEndChart & "' "
                    End If
                    If Trim(dbSYuhyung) <> Trim(dbEYuhyung) Then
                        addQuery = addQuery & " AND ch_yuhyung < '06' "
                    Else
                        addQuery = addQuery & " AND ch_yuhyung = '" & dbYuhyung & "' "
                    End If
                    If Trim(dbYm) >= "201207" Then
                        addQuery = addQuery & " AND NOT (( it_ibymd < '20120701' AND it_drgcode <> '' ) "
                        addQuery = addQuery & " OR ( it_ibymd >= '20120701' AND it_np = '4' AND ch_etc4 = '1' )) "
                    Else
                        addQuery = addQuery & " AND it_drgcode = '' "
                    End If
                    addQuery = addQuery & " AND it_gongsang <> '7' "
                    ' Before this month, W selects it_etc2 '1'. From then on, Setup104 "Y" selects
                    ' ch_etc4 '9' and any other value selects ch_etc4 '1'.
                    If Trim(dbYm) < "201109" Then
                        addQuery = addQuery & " AND it_etc2 = '1' "
                    Else
                        If UCase(WSREC.Setup104) = "Y" Then
                            addQuery = addQuery & " AND ch_etc4 = '9' "
                        Else
                            addQuery = addQuery & " AND ch_etc4 = '1'"
                        End If
                    End If
                    If Trim(dbSymd) <> "" Then
                        addQuery = addQuery & " AND ch_endymd >= '" & dbSymd & "' "
                        addQuery = addQuery & " AND ch_endymd <= '" & dbEymd & "' "
                    Else
                        addQuery = addQuery & " AND ch_endymd LIKE '" & dbYm & "%' "
                    End If
                    addQuery = addQuery & " AND ch_gubun > '0' "
                    If UCase(dbYh) = "H" Then
                        addQuery = addQuery & " AND ch_kwamok >= '80' "
                    Else
                        addQuery = addQuery & " AND ch_kwamok < '80' "
                    End If
                    addQuery = addQuery & " ORDER BY ch_yuhyung ASC, ch_chart ASC,  ch_startymd ASC "

                    DT = My_SELECT(myCon, addQuery)
                ElseIf UCase(dbGubun) = "S" Then
                    addQuery = " SELECT ch_chart AS chart, ch_yuhyung AS yuhyung, it_suname AS suname, ch_ibymd AS ibymd, ch_startymd AS startymd, ch_endymd AS endymd, " _
                        & " ch_simchk AS simsaend, ch_etc10 AS checkend, ch_jabo AS jabo, ch_kwamok AS kwamok, ch_etc4 AS ldrggubun, ch_etc9 AS ldrgindex, " _
                        & " ch_etc7 AS itvcode, ch_etc5 AS itsanghae "
                    addQuery = addQuery & " FROM it, ich "
                    addQuery = addQuery & " WHERE it_chart = ch_chart "
                    addQuery = addQuery & " AND it_ibymd = ch_ibymd "
                    addQuery = addQuery & " AND ch_saup = '" & dbSaup & "' "
                    If Trim(dbStartChart) <> "" Then
                        addQuery = addQuery & " AND ch_chart >= '" & dbStartChart & "' "
                        addQuery = addQuery & " AND ch_chart <= '" & dbEndChart & "' "
                    End If
                    addQuery = addQuery & " AND ch_yuhyung = '08' "
                    If Trim(dbYm) >= "201207" Then
                        addQuery = addQuery & " AND NOT (( it_ibymd < '20120701' AND it_drgcode <> '' ) "
                        addQuery = addQuery & " OR ( it_ibymd >= '20120701' AND it_np = '4' AND ch_etc4 = '1' )) "
                    Else
                        addQuery = addQuery & " AND it_drgcode = '' "
                    End If
                    If Trim(dbSymd) <> "" Then
                        addQuery = addQuery & " AND ch_endymd >= '" & dbSymd & "' "
                        addQuery = addQuery & " AND ch_endymd <= '" & dbEymd & "' "
                    Else
                        addQuery = addQuery & " AND ch_endymd like '" & dbYm & "%' "
                    End If
                    addQuery = addQuery & " AND ch_gubun > '0' "
                    ' The inpatient S and F branches differ only in it_gongje: S takes values
                    ' other than '9' and F takes '9'.
                    addQuery = addQuery & " AND it_gongje <> '9' "
                    If UCase(dbYh) = "H" Then
                        addQuery = addQuery & " AND ch_kwamok >= '80' "
                    Else
                        addQuery = addQuery & " AND ch_kwamok < '80' "
                    End If
                    addQuery = addQuery & " ORDER BY ch_yuhyung ASC, ch_chart ASC,  ch_startymd ASC "

                    DT = My_SELECT(myCon, addQuery)
                ElseIf UCase(dbGubun) = "F" Then
                    addQuery = " SELECT ch_chart AS chart, ch_yuhyung AS yuhyung, it_suname AS suname, ch_ibymd AS ibymd, ch_startymd AS startymd, ch_endymd AS endymd, " _
                        & " ch_simchk AS simsaend, ch_etc10 AS checkend, ch_jabo AS jabo, ch_kwamok AS kwamok, ch_etc4 AS ldrggubun, ch_etc9 AS ldrgindex, " _
                        & " ch_etc7 AS itvcode, ch_etc5 AS itsanghae "
                    addQuery = addQuery & " FROM it, ich "
                    addQuery = addQuery & " WHERE it_chart = ch_chart "
                    addQuery = addQuery & " AND it_ibymd = ch_ibymd "
                    addQuery = addQuery & " AND ch_saup = '" & dbSaup & "' "
                    If Trim(dbStartChart) <> "" Then
                        addQuery = addQuery & " AND ch_chart >= '" & dbStartChart & "' "
                        addQuery = addQuery & " AND ch_chart <= '" & dbEndChart & "' "
                    End If
                    addQuery = addQuery & " AND ch_yuhyung = '08' "
                    If Trim(dbYm) >= "201207" Then
                        addQuery = addQuery & " AND NOT (( it_ibymd < '20120701' AND it_drgcode <> '' ) "
                        addQuery = addQuery & " OR ( it_ibymd >= '20120701' AND it_np = '4' AND ch_etc4 = '1' )) "
                    Else
                        addQuery = addQuery & " AND it_drgcode = '' "
                    End If
                    If Trim(dbSymd) <> "" Then
                        addQuery = addQuery & " AND ch_endymd >= '" & dbSymd & "' "
                        addQuery = addQuery & " AND ch_endymd <= '" & dbEymd & "' "
                    Else
                        addQuery = addQuery & " AND ch_endymd like '" & dbYm & "%' "
                    End If
                    addQuery = addQuery & " AND ch_gubun > '0' "
                    addQuery = addQuery & " AND it_gongje = '9' "
                    If UCase(dbYh) = "H" Then
                        addQuery = addQuery & " AND ch_kwamok >= '80' "
                    Else
                        addQuery = addQuery & " AND ch_kwamok < '80' "
                    End If
                    addQuery = addQuery & " ORDER BY ch_yuhyung ASC, ch_chart ASC,  ch_startymd ASC "

                    DT = My_SELECT(myCon, addQuery)
                ElseIf UCase(dbGubun) = "M" Then
                    addQuery = " SELECT ch_chart AS chart, ch_yuhyung AS yuhyung, it_suname AS suname, ch_ibymd AS ibymd, ch_startymd AS startymd, ch_endymd AS endymd, " _
                        & " ch_simchk AS simsaend, ch_etc10 AS checkend, ch_jabo AS jabo, ch_kwamok AS kwamok, ch_etc4 AS ldrggubun, ch_etc9 AS ldrgindex, " _
                        & " ch_etc7 AS itvcode, ch_etc5 AS itsanghae "
                    addQuery = addQuery & " FROM it, ich "
                    addQuery = addQuery & " WHERE it_chart = ch_chart "
                    addQuery = addQuery & " AND it_ibymd = ch_ibymd "
                    addQuery = addQuery & " AND ch_saup = '" & dbSaup & "' "
                    If Trim(dbStartChart) <> "" Then
                        addQuery = addQuery & " AND ch_chart >= '" & dbStartChart & "' "
                        addQuery = addQuery & " AND ch_chart <= '" & dbEndChart & "' "
                    End If
                    addQuery = addQuery & " AND ch_yuhyung < '05' "
                    ' When Setup238 is "Y" and Setup239's month is before dbYm, months from the
                    ' inner literal onward get no ch_etc4 or it_etc2 filter here. When Setup238 is
                    ' not "Y", ch_etc4 < '1' is added only for months outside the span between the
                    ' two literals.
                    If UCase(WSREC.Setup238) = "Y" Then
                        If Strings.Left(WSREC.Setup239, 6) < Trim(dbYm) Then
                            If Trim(dbYm) < "201109" Then
                                addQuery = addQuery & " AND it_etc2 <> '1' "
                            End If
                        Else
                            addQuery = addQuery & " AND ch_etc4 < '1' "
                        End If
                    Else
                        If Trim(dbYm) < "201207" Or Trim(dbYm) >= "202401" Then
                            addQuery = addQuery & " AND ch_etc4 < '1' "
                        End If
                    End If
                    addQuery = addQuery & " AND it_gongsang = '7' "
                    If Trim(dbSymd) <> "" Then
                        addQuery = addQuery & " AND ch_endymd >= '" & dbSymd & "' "
                        addQuery = addQuery & " AND ch_endymd <= '" & dbEymd & "' "
                    Else
                        addQuery = addQuery & " AND ch_endymd like '" & dbYm & "%' "
                    End If
                    addQuery = addQuery & " AND ch_gubun > '0' "
                    If UCase(dbYh) = "H" Then
                        addQuery = addQuery & " AND ch_kwamok >= '80' "
                    Else
                        addQuery = addQuery & " AND ch_kwamok < '80' "
                    End If
                    addQuery = addQuery & " ORDER BY ch_yuhyung ASC, ch_chart ASC,  ch_startymd ASC "

                    DT = My_SELECT(myCon, addQuery)
                ElseIf UCase(dbGubun) = "U" Then
                    addQuery = " SELECT ch_chart AS chart, ch_yuhyung AS yuhyung, it_suname AS suname, ch_ibymd AS ibymd, ch_startymd AS startymd, ch_endymd AS endymd, " _
                        & " ch_simchk AS simsaend, ch_etc10 AS checkend, ch_jabo AS jabo, ch_kwamok AS kwamok, ch_etc4 AS ldrggubun, ch_etc9 AS ldrgindex, " _
                        & " ch_etc7 AS itvcode, ch_etc5 AS itsanghae "
                    addQuery = addQuery & " FROM it, ich "
                    addQuery = addQuery & " WHERE it_chart = ch_chart "
                    addQuery = addQuery & " AND it_ibymd = ch_ibymd "
                    addQuery = addQuery & " AND ch_saup = '" & dbSaup & "' "
                    If Trim(dbStartChart) <> "" Then
                        addQuery = addQuery & " AND ch_chart >= '" & dbStartChart & "' "
                        addQuery = addQuery & " AND ch_chart <= '" & dbEndChart & "' "
                    End If
                    addQuery = addQuery & " AND ch_yuhyung < '05' "
                    ' When Setup238 is not "Y", U keeps only it_etc2 '1' with ch_etc4 '1', '2' or
                    ' '3'. With the setting on, it follows the same month logic as M.
                    If UCase(WSREC.Setup238) = "Y" Then
                        If Strings.Left(WSREC.Setup239, 6) < Trim(dbYm) Then
                            If Trim(dbYm) < "201109" Then
                                addQuery = addQuery & " AND it_etc2 <> '1' "
                            End If
                        Else
                            addQuery = addQuery & " AND ch_etc4 < '1' "
                        End If
                    Else
                        addQuery = addQuery & " AND it_etc2 = '1' "
                        addQuery = addQuery & " AND ch_etc4 IN ( '1', '2', '3' ) "
                    End If
                    addQuery = addQuery & " AND it_gongsang = '7' "
                    If Trim(dbSymd) <> "" Then
                        addQuery = addQuery & " AND ch_endymd >= '" & dbSymd & "' "
                        addQuery = addQuery & " AND ch_endymd <= '" & dbEymd & "' "
                    Else
                        addQuery = addQuery & " AND ch_endymd like '" & dbYm & "%' "
                    End If
                    addQuery = addQuery & " AND ch_gubun > '0' "
                    If UCase(dbYh) = "H" Then
                        addQuery = addQuery & " AND ch_kwamok >= '80' "
                    Else
                        addQuery = addQuery & " AND ch_kwamok < '80' "
                    End If
                    addQuery = addQuery & " ORDER BY ch_yuhyung ASC, ch_chart ASC,  ch_startymd ASC "

                    DT = My_SELECT(myCon, addQuery)
                ElseIf UCase(dbGubun) = "O" Then
                    addQuery = " SELECT ch_chart AS chart, ch_yuhyung AS yuhyung, it_suname AS suname, ch_ibymd AS ibymd, ch_startymd AS startymd, ch_endymd AS endymd, " _
                        & " ch_simchk AS simsaend, ch_etc10 AS checkend, ch_jabo AS jabo, ch_kwamok AS kwamok, ch_etc4 AS ldrggubun, ch_etc9 AS ldrgindex, " _
                        & " ch_etc7 AS itvcode, ch_etc5 AS itsanghae "
                    addQuery = addQuery & " FROM it, ich "
                    addQuery = addQuery & " WHERE it_chart = ch_chart "
                    addQuery = addQuery & " AND it_ibymd = ch_ibymd "
                    addQuery = addQuery & " AND ch_saup = '" & dbSaup & "' "
                    If Trim(dbStartChart) <> "" Then
                        addQuery = addQuery & " AND ch_chart >= '" & dbStartChart & "' "
                        addQuery = addQuery & " AND ch_chart <= '" & dbEndChart & "' "
                    End If
                    addQuery = addQuery & " AND ch_yuhyung < '05' "
                    ' O keeps the drgcode rows that most inpatient branches remove and limits them
                    ' to gongsang '7'. When Setup238 is off, ch_etc4 < '1' applies only before the
                    ' inner month literal.
                    If Trim(dbYm) >= "201207" Then
                        addQuery = addQuery & " AND (( it_ibymd < '20120701' AND it_drgcode <> '' ) "
                        addQuery = addQuery & " OR ( it_ibymd >= '20120701' AND it_np = '4' AND ch_etc4 = '1' )) "
                    Else
                        addQuery = addQuery & " AND it_drgcode <> '' "
                    End If
                    addQuery = addQuery & " AND it_gongsang = '7' "
                    If UCase(WSREC.Setup238) = "Y" Then
                        If Strings.Left(WSREC.Setup239, 6) < Trim(dbYm) Then
                            If Trim(dbYm) < "201109" Then
                                addQuery = addQuery & " AND it_etc2 <> '1' "
                            Else
                                If UCase(WSREC.Setup104) <> "Y" Then
                                    addQuery = addQuery & " AND ch_etc4 <> '1' "
                                Else
                                    addQuery = addQuery & " AND ch_etc4 < '1' "
                                End If
                            End If
                        Else
                            addQuery = addQuery & " AND ch_etc4 < '1' "
                        End If
                    Else
                        If Trim(dbYm) < "201207" Then
                            addQuery = addQuery & " AND ch_etc4 < '1' "
                        End If
                    End If
                    If Trim(dbSymd) <> "" Then
                        addQuery = addQuery & " AND ch_endymd >= '" & dbSymd & "' "
                        addQuery = addQuery & " AND ch_endymd <= '" & dbEymd & "' "
                    Else
                        addQuery = addQuery & " AND ch_endymd like '" & dbYm & "%' "
                    End If
                    addQuery = addQuery & " AND ch_gubun > '0' "
                    If UCase(dbYh) = "H" Then
                        addQuery = addQuery & " AND ch_kwamok >= '80' "
                    Else
                        addQuery = addQuery & " AND ch_kwamok < '80' "
                    End If
                    addQuery = addQuery & " ORDER BY ch_yuhyung ASC, ch_chart ASC,  ch_startymd ASC "

                    DT = My_SELECT(myCon, addQuery)
                ElseIf UCase(dbGubun) <> "C" Then
                    If UCase(dbGubun) = "K" Then '정액(제왕절개는 제외) ... 장소법
                        addQuery = " SELECT ch_chart AS chart, ch_yuhyung AS yuhyung, it_suname AS suname, ch_ibymd AS ibymd, ch_startymd AS startymd, ch_endymd AS endymd, " _
                            & " ch_simchk AS simsaend, ch_etc10 AS checkend, ch_jabo AS jabo, ch_kwamok AS kwamok, ch_etc4 AS ldrggubun, ch_etc9 AS ldrgindex, " _
                            & " ch_etc7 AS itvcode, ch_etc5 AS itsanghae "
                        addQuery = addQuery & " FROM it, ich "
                        addQuery = addQuery & " WHERE it_chart = ch_chart "
                        addQuery = addQuery & " AND it_ibymd = ch_ibymd "
                        addQuery = addQuery & " AND ch_saup = '" & dbSaup & "' "
                        If Trim(dbStartChart) <> "" Then
                            addQuery = addQuery & " AND ch_chart >= '" & dbStartChart & "' "
                            addQuery = addQuery & " AND ch_chart <= '" & dbEndChart & "' "
                        End If
                        ' K takes the exact dbYuhyung with it_etc2 '1' and any ch_etc4 that sorts
                        ' at or above '1', the complement of the < '1' filter used elsewhere.
                        addQuery = addQuery & " AND ch_yuhyung = '" & dbYuhyung & "' "
                        If Trim(dbYm) >= "201207" Then
                            addQuery = addQuery & " AND NOT (( it_ibymd < '20120701' AND it_drgcode <> '' ) "
                            addQuery = addQuery & " OR ( it_ibymd >= '20120701' AND it_np = '4' AND ch_etc4 = '1' )) "
                        Else
                            addQuery = addQuery & " AND it_drgcode = '' "
                        End If
                        addQuery = addQuery & " AND it_gongsang <> '7' "
                        addQuery = addQuery & " AND it_etc2 = '1' "
                        addQuery = addQuery & " AND ch_etc4 >= '1' "
                        If Trim(dbSymd) <> "" Then
                            addQuery = addQuery & " AND ch_endymd >= '" & dbSymd & "' "
                            addQuery = addQuery & " AND ch_endymd <= '" & dbEymd & "' "
                        Else
                            addQuery = addQuery & " AND ch_endymd like '" & dbYm & "%' "
                        End If
                        addQuery = addQuery & " AND ch_gubun > '0' "
                        If UCase(dbYh) = "H" Then
                            addQuery = addQuery & " AND ch_kwamok >= '80' "
                        Else
                            addQuery = addQuery & " AND ch_kwamok < '80' "
                        End If
                        addQuery = addQuery & " ORDER BY ch_yuhyung ASC, ch_chart ASC,  ch_startymd ASC "

                        DT = My_SELECT(myCon, addQuery)
                    Else '제증명료
                        addQuery = " SELECT ch_chart AS chart, ch_yuhyung AS yuhyung, it_suname AS suname, ch_ibymd AS ibymd, ch_startymd AS startymd, ch_endymd AS endymd, " _
                            & " ch_simchk AS simsaend, ch_etc10 AS checkend, ch_jabo AS jabo, ch_kwamok AS kwamok, ch_etc4 AS ldrggubun, ch_etc9 AS ldrgindex, " _
                            & " ch_etc7 AS itvcode, ch_etc5 AS itsanghae "
                        addQuery = addQuery & " FROM it, ich "
                        addQuery = addQuery & " WHERE it_chart = ch_chart "
                        addQuery = addQuery & " AND it_ibymd = ch_ibymd "
                        addQuery = addQuery & " AND ch_saup = '" & dbSaup & "' "
                        If Trim(dbStartChart) <> "" Then
                            addQuery = addQuery & " AND ch_chart >= '" & dbStartChart & "' "
                            addQuery = addQuery & " AND ch_chart <= '" & dbEndChart & "' "
                        End If
                        ' The general inpatient case uses the exact dbYuhyung with the same
                        ' setting-driven ch_etc4 filter, subject exclusion and dbYh split as the
                        ' inpatient B branch.
                        addQuery = addQuery & " AND ch_yuhyung  = '" & dbYuhyung & "' "
                        If Trim(dbYm) >= "201207" Then
                            addQuery = addQuery & " AND NOT (( it_ibymd < '20120701' AND it_drgcode <> '' ) "
                            addQuery = addQuery & " OR ( it_ibymd >= '20120701' AND it_np = '4' AND ch_etc4 = '1' )) "
                        Else
                            addQuery = addQuery & " AND it_drgcode = '' "
                        End If
                        addQuery = addQuery & " AND it_gongsang <> '7' "
                        addQuery = addQuery & " AND Left(ch_etc2 , 1) <> '9' "
                        If UCase(WSREC.Setup238) = "Y" Then
                            If Strings.Left(WSREC.Setup239, 6) < Trim(dbYm) Then
                                If Trim(dbYm) < "201109" Then
                                    addQuery = addQuery & " AND it_etc2 <> '1' "
                                Else
                                    If UCase(WSREC.Setup104) <> "Y" Then
                                        addQuery = addQuery & " AND ch_etc4 <> '1' "
                                    Else
                                        addQuery = addQuery & " AND ch_etc4 < '1' "
                                    End If
                                End If
                            Else
                                addQuery = addQuery & " AND ch_etc4 < '1' "
                            End If
                        Else
                            addQuery = addQuery & " AND ch_etc4 < '1' "
                        End If
                        If Trim(dbSymd) <> "" Then
                            addQuery = addQuery & " AND ch_endymd >= '" & dbSymd & "' "
                            addQuery = addQuery & " AND ch_endymd <= '" & dbEymd & "' "
                        Else
                            addQuery = addQuery & " AND ch_endymd like '" & dbYm & "%' "
                        End If
                        addQuery = addQuery & " AND ch_gubun > '0' "
                        addQuery = addQuery & " AND NOT ( ch_yuhyung = '05' AND ch_jabo < '1' AND ch_kwamok = '03' ) "
                        If UCase(dbYh) = "H" Then
                            addQuery = addQuery & " AND ch_kwamok >= '80' "
                        Else
                            addQuery = addQuery & " AND ch_kwamok < '80' "
                        End If
                        addQuery = addQuery & " ORDER BY ch_yuhyung ASC, ch_chart ASC,  ch_startymd ASC "

                        DT = My_SELECT(myCon, addQuery)
                    End If
                End If
            End If

            ' With no rows, the method returns before the totals are written, so txtTotalCount and
            ' txtEndCount keep their earlier values.
            If DT.Rows.Count = 0 Then Exit Sub

            ' Starting at -1 lets the first increment point at grid row 0. The grid row count
            ' shown at the end is rowCnt + 1.
            rowCnt = -1

            With sprChart.ActiveSheet
                ' Sized to the result count before filling. The "08" grouping can use fewer rows,
                ' so the count is trimmed after the loop.
                .RowCount = DT.Rows.Count
                For Each dRow In DT.Rows

                    ' DoEvents lets the window process input during a long fill. If
                    ' _frmChungGu.subFormEnd becomes true, the method stops, leaving the grid
                    ' partly filled and the counts unchanged.
                    Application.DoEvents()
                    If _frmChungGu.subFormEnd Then
                        Exit Sub
                    End If
                    checkSubjectListRec.Initialize()
                    ' Concatenating with an empty string turns a DBNull field into "" before Trim,
                    ' so null columns never raise an exception here.
                    checkSubjectListRec.Chart = Trim(dRow("chart") & "")
                    checkSubjectListRec.Yuhyung = Trim(dRow("yuhyung") & "")
                    checkSubjectListRec.Suname = Trim(dRow("suname") & "")

                    '전자 이외에서는 System.Windows.Forms.Application.DoEvents()구문에서
                    '프로그램 전체를 컨트롤하므로 dbWeibgu는 프로그램 마지막까지 "2"이고 dbGubun으로 구분
                    If Trim(dbWeibgu) = "1" Then '입원
                        checkSubjectListRec.Ibymd = Trim(dRow("ibymd") & "") '입원일자
                        checkSubjectListRec.Startymd = Trim(dRow("startymd") & "") '청구시작일자
                        checkSubjectListRec.Endymd = Trim(dRow("endymd") & "") '청구종료일자
                        checkSubjectListRec.Jabo = Trim(dRow("jabo") & "")
                        checkSubjectListRec.Kwamok = Trim(dRow("kwamok") & "")
                        ' Ymd, Symd and Eymd mirror the admission and billing dates so later code
                        ' and the grid can read the same fields whichever path ran.
                        checkSubjectListRec.Ymd = checkSubjectListRec.Ibymd
                        checkSubjectListRec.Symd = checkSubjectListRec.Startymd
                        checkSubjectListRec.Eymd = checkSubjectListRec.Endymd

                        If UCase(dbGubun) = "L" Then '의료급여 입원정신과정액    2016.07.24
                            checkSubjectListRec.ldrgGubun = Trim(dRow("ldrggubun") & "")
                            checkSubjectListRec.ldrgIndex = Trim(dRow("ldrgindex") & "")
                        End If
                        checkSubjectListRec.itVcode = Trim(dRow("itvcode") & "") '특정기호
                        ' The injury value is copied only when jabo is exactly "3". Other rows
                        ' leave itSanghae as Initialize set it.
                        If Trim(checkSubjectListRec.Jabo) = "3" Then
                            checkSubjectListRec.itSanghae = Trim(dRow("itsanghae") & "") '상해여부
                        End If

                    Else '외래
                        ' Outpatient rows have one visit date, which becomes the start and end of
                        ' the record's range.
                        checkSubjectListRec.Ymd = Trim(dRow("ymd") & "") '외래일자
                        checkSubjectListRec.Symd = checkSubjectListRec.Ymd
                        checkSubjectListRec.Eymd = checkSubjectListRec.Ymd
                    End If
                    ' Both flags are normalized so that only "1" survives and anything else,
                    ' including an empty string, becomes "0". A reviewed row then forces checkEnd
                    ' to "1". For example, simsaend "1" with checkend "" gives both flags as "1".
                    checkSubjectListRec.simsaEnd = Trim(dRow("simsaend") & "") '심사종료일자
                    If Trim(checkSubjectListRec.simsaEnd) <> "1" Then
                        checkSubjectListRec.simsaEnd = "0"
                    End If
                    checkSubjectListRec.checkEnd = Trim(dRow("checkend") & "") '검색종료일자
                    If Trim(checkSubjectListRec.checkEnd) <> "1" Then
                        checkSubjectListRec.checkEnd = "0"
                    End If
                    If Trim(checkSubjectListRec.simsaEnd) = "1" Then checkSubjectListRec.checkEnd = "1"
                    '9월3일 외래 정특정액 자료 묶어버리면 속도 엄청 느림...
                    If Trim(dbWeibgu) = "2" And Trim(dbYuhyung) = "08" Then
                        bChart = checkSubjectListRec.Chart
                        If Trim(pChart) <> Trim(bChart) Then
                            sDate = checkSubjectListRec.Ymd
                            rowCnt = rowCnt + 1
                            pChart = bChart
                        End If
                        ' Later rows of the same chart rewrite the same grid row, so the end date
                        ' and the other cells show the last row's values while the start keeps the
                        ' first date.
                        checkSubjectListRec.Startymd = sDate
                        checkSubjectListRec.Endymd = checkSubjectListRec.Ymd
                    Else
                        rowCnt = rowCnt + 1
                    End If

                    .Cells(rowCnt, .Columns("차트번호").Index).Text = checkSubjectListRec.Chart
                    ' The raw yuhyung code is looked up through CodeMyungSeek with the "유형" key
                    ' for display text. The code itself goes into the 유형 column further down.
                    .Cells(rowCnt, .Columns("유형명칭").Index).Text = modCommon.CodeMyungSeek("유형", checkSubjectListRec.Yuhyung, False)
                    .Cells(rowCnt, .Columns("수진자명").Index).Text = checkSubjectListRec.Suname
                    ' For outpatient rows this column receives the visit date, since Ymd holds it
                    ' on that path.
                    .Cells(rowCnt, .Columns("입원일자").Index).Text = Dtrim(checkSubjectListRec.Ymd)
                    .Cells(rowCnt, .Columns("청구시작").Index).Text = Dtrim(checkSubjectListRec.Startymd)
                    .Cells(rowCnt, .Columns("청구종료").Index).Text = Dtrim(checkSubjectListRec.Endymd)

                    '아래 순서대로 명칭, 그룹번호 , 고유번호(DB는 모두 고유번호에 저장됨)
                    .Cells(rowCnt, .Columns("정액").Index).Text = ldrgGubunNameSeek(checkSubjectListRec.ldrgGubun)
                    .Cells(rowCnt, .Columns("정액").Index).Tag = checkSubjectListRec.ldrgGubun
                    .Cells(rowCnt, .Columns("특정구분").Index).Text = ldrgIndexNameSeek(checkSubjectListRec.ldrgIndex)
                    .Cells(rowCnt, .Columns("특정구분").Index).Tag = checkSubjectListRec.ldrgIndex

                    .Cells(rowCnt, .Columns("유형").Index).Text = checkSubjectListRec.Yuhyung
                    .Cells(rowCnt, .Columns("심사").Index).Text = checkSubjectListRec.simsaEnd '심사종료
                    .Cells(rowCnt, .Columns("검색").Index).Text = checkSubjectListRec.checkEnd '종목검색
                    .Cells(rowCnt, .Columns("협진").Index).Text = checkSubjectListRec.Jabo
                    .Cells(rowCnt, .Columns("과목").Index).Text = checkSubjectListRec.Kwamok

                    .Cells(rowCnt, .Columns("특정기호").Index).Text = checkSubjectListRec.itVcode
                    .Cells(rowCnt, .Columns("상해").Index).Text = checkSubjectListRec.itSanghae

                    ' Colors span columns 1 through the last column, so column 0 keeps its color.
                    ' Because simsaEnd "1" forces checkEnd "1", a reviewed row is first set blue
                    ' and then overwritten with red.
                    If Trim(checkSubjectListRec.checkEnd) = "1" Then
                        .Cells(rowCnt, 1, rowCnt, .ColumnCount - 1).ForeColor = Color.Blue
                    End If
                    If Trim(checkSubjectListRec.simsaEnd) = "1" Then
                        .Cells(rowCnt, 1, rowCnt, .ColumnCount - 1).ForeColor = Color.Red
                        rowI = rowI + 1
                    End If
                Next
                ' Drops the unused presized rows left over when the "08" grouping merged several
                ' source rows into one grid row.
                .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            End With
            DT = Nothing
            ' The total is the number of grid rows used. rowI counts source rows with simsaEnd
            ' "1", so under "08" grouping it counts before merging.
            txtTotalCount.Text = rowCnt + 1
            txtEndCount.Text = rowI

        Catch ex As Exception
            ' Any failure while building, querying or filling is shown as a message, and the grid
            ' keeps whatever rows were written before the error.
            Msg(ex.Message)
        End Try
    End Sub
#End Region

End Class
