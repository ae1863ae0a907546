' Normalizes each disease record's Result and Sanghae codes from the header's Weibgu and Yuhyung
' values and the itR flags, records reference notes in cgR for flagged, special-coded or sided
' diagnoses, and then stores the records as gs table rows. gsTableInsert drives this: per record
' it adjusts codes, calls chamgoAdd, and either adds a note or builds a gsRecord through
' gsStructureSetting and a VALUES tuple through getGsInsert. All tuples are sent at the end as one
' multi-row REPLACE built from getGsBase and excecutSqlList. gsInsertTable writes a single row
' with the same column list.
Imports ComPublic.clsPublic
Imports System.Windows.Forms
Imports ComPublic

Imports ComPublic.cspFunc

Imports cspModCommon.modCommon
Imports cspCalculateStructure.clsCalculateStructure
Imports cspModels

Partial Module modCheck

   Private Sub gsTableInsert(ByRef odeR As modChunggu.DBEntri, dsR() As diseaseRecord, giR As giRecord, ByRef cgR() As chamgoRecord, itR As ittRecord, Optional Sw18 As String = "")
      ' idup counts only records that become gs rows, so their Dup numbers stay consecutive (1, 2,
      ' 3…) even when records are diverted to notes instead.
      Dim i As Integer, idup As Integer = 0
      Dim gsR As gsRecord, msg As String
      gsR = New gsRecord
      Dim sqlList As New List(Of String)

      Dim sqlBase As String = getGsBase(odeR.dbGFile)


      ' Iteration starts at index 1, so element 0 is never read; an array holding only element 0
      ' yields an empty sqlList and no statement is executed.
      For i = 1 To UBound(dsR)
         With dsR(i)
            '희귀난치성인 경우로 돌려서 진행한다
            If Trim(giR.Weibgu) = "2" Then
               ' Runs before the Sanghae switch below, so for Weibgu "2" a "3" flag is blanked
               ' both in the stored row and before any note is considered.
               If Trim(.Sanghae) = "3" Then .Sanghae = ""
            End If

            ' Yuhyung "08" keeps results "1" to "7" and forces every other value, including blank
            ' or "9", to "5"; all other Yuhyung values go through the per-result rules below.
            Select Case Trim(giR.Yuhyung)
               '700000  은 재왕 결과코드가 1.2.3.4.5. 9가 있으나 700000은 걍 5로 고정
               Case "08"
                  Select Case Trim(.Result)
                     Case "1", "2", "3", "4", "5", "6", "7"
                     Case Else
                        .Result = "5"
                  End Select
               Case Else
                  Select Case Trim(.Result)
                     '재가 보건소일경우
                     Case "1"
                        ' Result "1" becomes "9" only when Weibgu is "1", Gubun is "2" and It20 is
                        ' anything but "1"; otherwise it stays "1".
                        If Trim(giR.Weibgu) = "1" And Trim(itR.Gubun) = "2" And Trim(itR.It20) <> "1" Then
                           .Result = "9"
                        End If
                        '지원변경 메디칼
                        '2016년 8월 이전에는 9로 잡아주었으나 8월 변경되어 재가 보건소(50000) 선별급여적용으로 요양기관코드 19931595일 경우 본인부담(healthAddImi Flag1)사유 검증함..
                        If UCase(Sw18) = "Y" And Trim(.Result) = "9" And itR.Teymd = "20150714" Then
                           .Result = "1"
                        End If

                     '입원확인서
                     Case "2"
                        ' Results "2", "3" and "4" become "1" only for Weibgu "1" with Gubun "1";
                        ' in any other combination they are kept as they are.
                        If Trim(giR.Weibgu) = "1" And Trim(itR.Gubun) = "1" Then
                           .Result = "1"
                        End If
                     '사전조사서
                     Case "3"
                        If Trim(giR.Weibgu) = "1" And Trim(itR.Gubun) = "1" Then
                           .Result = "1"
                        End If
                     '진단서
                     Case "4"
                        '20150602 - 24,30,50,65 건강검진인 경우 진단코드가 없이 진단서 가능 후에 UE002 가 발생하므로 허옹하는걸로...
                        If Trim(giR.Weibgu) = "1" And Trim(itR.Gubun) = "1" Then
                           '건강검진은 -> 허옹
                           .Result = "1"
                        End If
                     '소견서
                     Case "5"
                        '/2015.11.09/ - 입원가능 진단서 소견서도 없이 입원가능 /
                        '2015.03.23    보평 쉽이 장애인에게 소견서만 요청 할 방법이 없을까?
                        ' 장애인의 경우 주상병이 1st 여도 입원확인서만 ->  소견서 없어도 OK
                        ' 그렇부터신이면 장애일경우 일반 입원확인서도 허용해주어야...허나 장애가 아닌 것이 문제 ㅜ.ㅜ 
                        ' 입원/외래확인서도 허용 후에 비급여코드가 입원확인서에 대한 것이라면 UE243 체크후 입원일 클레임 발생
                        If Trim(giR.Weibgu) = "1" Then
                           ' Exit Select leaves only this inner Select Case, so the "9" survives
                           ' the assignment of "1" that follows, and processing continues with the
                           ' note checks.
                           If Trim(itR.Gubun) = "2" And Trim(itR.It20) <> "1" Then
                              .Result = "9"
                              Exit Select
                           End If
                           .Result = "1"
                        Else
                           .Result = "1"
                        End If
                     Case "9"
                        '장애인의 경우는 제외하나뭐 ...출산의 경우 사전조사서가 있을경우 입원확인서 9코드가능하도록...
                        If Trim(giR.Weibgu) = "1" Then
                           ' In the single-line If both statements after Then belong to the
                           ' condition, so Exit Select runs only when Gubun is "1". Example:
                           ' Weibgu "1", Gubun "2", It20 "0" leaves Result at "9".
                           If Trim(itR.Gubun) = "1" Then .Result = "1" : Exit Select
                           If Trim(itR.Gubun) = "2" And Trim(itR.It20) = "1" Then .Result = "1"
                        End If

                     ' Any unlisted result, including blank, is treated as "1".
                     Case Else '1번 입원확인서로 잡아준다
                        .Result = "1"
                  End Select
            End Select


            '외래의 경우 모든 건들이 다 급여비용 구분이 1이다 출산의 경우는 출산비(입원)를 잡아주어야한다.
            If Trim(giR.Weibgu) = "2" Or Trim(giR.Weibgu) = "1" And Trim(dsR(i).Symd) >= Trim(itR.Chungymd) Then     '출산의 경우는 청구일이상인 경우만 4번확인서 체크
               ' Jaboyn-based notes are added only for the first record (i = 1), whatever its
               ' Sanghae value, so they appear at most once per call.
               If Trim(giR.Weibgu) = "1" And Trim(itR.Jaboyn) = "4" And i = 1 Then
                  '입원확인서를 소아로 제출하였는데, 주상병이 출산코드일 경우
                  chamgoAdd(cgR, "C", dsR(i).Symd, "1", "MT001", "", 0, "", False, 0, False)
               End If

               If Trim(giR.Weibgu) = "1" And Trim(itR.Jaboyn) = "1" And i = 1 Then
                  '입원보평접수해야할것을 접수하지 않고 본인부담금을 수납한 경우는 입원확인서로 체크
                  chamgoAdd(cgR, "K", dsR(i).Symd, "1", "MT001", "", 0, "", False, 0, False)
               End If

               ' The match uses the trimmed upper-case flag, but chamgoAdd receives the raw
               ' Sanghae value, so a lowercase "v" matches and is recorded as "v". Flags not
               ' listed here add no note.
               Select Case UCase(Trim(dsR(i).Sanghae))
                  Case "V", "W", "X", "Y"  '교통사고
                     chamgoAdd(cgR, dsR(i).Sanghae, dsR(i).Symd, "1", "MT001", "", 0, "", False, 0, False)
                  Case "C" '암
                     chamgoAdd(cgR, dsR(i).Sanghae, dsR(i).Symd, "1", "MT001", "", 0, "", False, 0, False)
                  Case "G" '전신마취 의뢰시
                     chamgoAdd(cgR, dsR(i).Sanghae, dsR(i).Symd, "1", "MT001", "", 0, "", False, 0, False)
                  Case "P" '노인틀니
                     chamgoAdd(cgR, dsR(i).Sanghae, dsR(i).Symd, "1", "MT001", "", 0, "", False, 0, False)

                  Case "J" '출산
                     chamgoAdd(cgR, dsR(i).Sanghae, dsR(i).Symd, "1", "MT001", "", 0, "", False, 0, False)

                  Case "L" '소아환자의뢰서 
                     chamgoAdd(cgR, dsR(i).Sanghae, dsR(i).Symd, "1", "MT001", "", 0, "", False, 0, False)


                  Case "H" '신생아대상자
                     chamgoAdd(cgR, dsR(i).Sanghae, dsR(i).Symd, "1", "MT001", "", 0, "", False, 0, False)

                  Case "U" '이중환자
                     chamgoAdd(cgR, dsR(i).Sanghae, dsR(i).Symd, "1", "MT001", "", 0, "", False, 0, False)

                  Case "D" '의료급여 1종
                     chamgoAdd(cgR, dsR(i).Sanghae, dsR(i).Symd, "1", "MT001", "", 0, "", False, 0, False)

                  Case "F" '기초생활수급
                     chamgoAdd(cgR, dsR(i).Sanghae, dsR(i).Symd, "1", "MT001", "", 0, "", False, 0, False)

                  Case "I" '기초생활수급
                     chamgoAdd(cgR, dsR(i).Sanghae, dsR(i).Symd, "1", "MT001", "", 0, "", False, 0, False)

                  Case "K" '기초생활수급
                     chamgoAdd(cgR, dsR(i).Sanghae, dsR(i).Symd, "1", "MT001", "", 0, "", False, 0, False)

                  Case "S" '기초생활수급
                     chamgoAdd(cgR, dsR(i).Sanghae, dsR(i).Symd, "1", "MT001", "", 0, "", False, 0, False)

                  Case "T" '기초생활수급
                     chamgoAdd(cgR, dsR(i).Sanghae, dsR(i).Symd, "1", "MT001", "", 0, "", False, 0, False)

                  Case "O" '산모신생아 
                     chamgoAdd(cgR, dsR(i).Sanghae, dsR(i).Symd, "1", "MT001", "", 0, "", False, 0, False)
                  Case "R" '산모신생아 
                     chamgoAdd(cgR, dsR(i).Sanghae, dsR(i).Symd, "1", "MT001", "", 0, "", False, 0, False)
                  Case "N" '복제코드
                     chamgoAdd(cgR, dsR(i).Sanghae, dsR(i).Symd, "1", "MT001", "", 0, "", False, 0, False)
                  Case "E"
                     ' Flag "E" is noted for Weibgu "2", or for Weibgu "1" only when Jaboyn is
                     ' "2".
                     If Trim(giR.Weibgu) = "2" Or (Trim(giR.Weibgu) = "1" And Trim(itR.Jaboyn) = "2") Then
                        chamgoAdd(cgR, dsR(i).Sanghae, dsR(i).Symd, "1", "MT001", "", 0, "", False, 0, False)
                     End If
                  Case "M"
                     If Trim(giR.Weibgu) = "1" Then
                        ' Flag "M" is the one case that changes the note code: MT037 for Weibgu
                        ' "1", MT001 otherwise.
                        chamgoAdd(cgR, dsR(i).Sanghae, dsR(i).Symd, "1", "MT037", "", 0, "", False, 0, False)
                     Else
                        chamgoAdd(cgR, dsR(i).Sanghae, dsR(i).Symd, "1", "MT001", "", 0, "", False, 0, False)
                     End If

               End Select
            End If

            If Trim(dsR(i).specialCode) <> "" Then
               ' When dbSde is "S" the note text gets a label prefix; otherwise only the bare code
               ' is stored.
               If UCase(odeR.dbSde) = "S" Then
                  msg = "특정기호," & dsR(i).specialCode
               Else
                  msg = dsR(i).specialCode
               End If

               chamgoAdd(cgR, msg, dsR(i).Symd, "1", "MT002", "", 0, "", False, 0, False)


               ' A second MT028 note with skCode/skMyung is added only when detailVCodeSeek
               ' returns True for group "06" and this special code.
               If detailVCodeSeek("06", dsR(i).specialCode) Then
                  If UCase(odeR.dbSde) = "S" Then
                     msg = "산정특례대상 세부상병명," & dsR(i).skCode & "/" & dsR(i).skMyung
                  Else
                     msg = dsR(i).skCode & "/" & dsR(i).skMyung
                  End If

                  chamgoAdd(cgR, msg, dsR(i).Symd, "1", "MT028", "", 0, "", False, 0, False)
               End If

            End If

            If Trim(dsR(i).Part) <> "" Then
               Select Case UCase(dsR(i).Part)
                  ' Only Part values L, R, B and D (case-insensitive) produce an MX999 note of the
                  ' form skCode=>part name; any other non-blank Part is still stored in the row
                  ' but gets no note.
                  Case "L", "R", "B", "D"
                     chamgoAdd(cgR, dsR(i).skCode & "=>" & partNameSeek(dsR(i).Part), dsR(i).Symd, "1", "MX999", "", 0, "", False, 0, False)
               End Select

            End If


            ' For dbSde "S", records from the seventh on are not stored as gs rows but become a
            ' note of at most 30 characters. Example: "A01/10/" plus an 8-digit date is 15
            ' characters, leaving 15 for the name. idup is not advanced here.
            If i > 6 And UCase(Trim(odeR.dbSde)) = "S" Then
               With dsR(i)
                  msg = ""
                  msg = Left(Trim(.skCode & "/" & .Kwamok & "/" & .Symd & "/" & .skMyung), 30)
                  chamgoAdd(cgR, msg, .Symd, "1", "MX999", "", 0, "", False, 0, False)

               End With
            Else
               With dsR(i)
                  idup = idup + 1
                  ' 근본원리에서 벗어난 코드 /2021.09.03/ -
                  If Trim(.Symd) >= "20130701" And idup > 1 Then .docKind = "" : .docMeonheo = ""
                  gsR = gsStructureSetting(dsR(i), giR, idup)
                  ' Rows are only collected here; nothing is written until the loop ends, so one
                  ' failing statement covers all rows of the call.
                  sqlList.Add(getGsInsert(gsR))
               End With
            End If

         End With

      Next

      'sqlList을 이용하여 insert 실행하기
      excecutSqlList(sqlBase, sqlList, odeR.dbGDbName)

   End Sub

   ''' <summary>
   ''' With zero rows no SQL runs. Otherwise the tuples are joined with ", ". Example: two tuples
   ''' give base, a line break, " VALUES ", a line break, then "(…), (…)", run on the shared myCon
   ''' connection.
   ''' </summary>
   Public Sub excecutSqlList(sqlBase As String, sqlList As List(Of String), dbName As String)
      If sqlList.Count >= 1 Then
         '배열만큼 쿼리 실행하기
         Dim sql As String = sqlBase & vbLf & " VALUES " & vbLf & String.Join(", ", sqlList)
         My_EXECUTE(myCon, sql, dbName)
      End If
   End Sub

   ''' <summary>
   ''' Header fields come from giR and detail fields from dsR. Initialize runs first, so fields not
   ''' assigned here keep their initialized values.
   ''' </summary>
   Private Function gsStructureSetting(dsR As diseaseRecord, giR As giRecord, Dup As Integer) As gsRecord
      Dim gsR As gsRecord
      gsR = New gsRecord
      gsR.Initialize()
      gsR.Week = giR.Week
      gsR.Section = giR.Section
      gsR.Saup = giR.Saup
      gsR.Weibgu = giR.Weibgu
      gsR.Chart = giR.Chart
      gsR.Yuhyung = giR.Yuhyung
      gsR.ackGubun = giR.ackGubun
      gsR.Inymd = giR.Inymd
      ' giDup carries the header's own Dup, while Dup is the per-call row sequence passed in by
      ' the caller.
      gsR.giDup = giR.Dup '가이
      gsR.Dup = Dup '가이
      gsR.skCode = dsR.skCode
      gsR.specialCode = dsR.specialCode '특정기호
      gsR.Sanghae = dsR.Sanghae
      gsR.skGubun = dsR.skGubun
      gsR.Susul = dsR.Susul
      gsR.Kwamok = dsR.Kwamok
      gsR.Ymd = dsR.Symd
      gsR.Chakgyungro = dsR.Chakgyungro '착경로
      gsR.Ibgyungro = dsR.Ibgyungro '입경로
      gsR.Result = dsR.Result
      gsR.yulAek = giR.yulAek
      gsR.Sutak = giR.Sutak
      gsR.docKind = dsR.docKind
      ' Etc1 to Etc5 mirror docKind, docMeonheo, skMyung, Part and drgGubun, so any later change
      ' to those fields must be repeated in the Etc copy.
      gsR.Etc1 = gsR.docKind
      gsR.docMeonheo = dsR.docMeonheo
      gsR.Etc2 = gsR.docMeonheo
      gsR.skMyung = dsR.skMyung
      gsR.Etc3 = gsR.skMyung
      gsR.Part = dsR.Part 'Part
      gsR.Etc4 = gsR.Part 'Part
      gsR.drgGubun = dsR.drgGubun
      gsR.Etc5 = gsR.drgGubun
      Return gsR
   End Function

   Public Sub gsInsertTable(gsR As gsRecord, gFile As String, gdbName As String)

      Dim sql As String, errMsg As String = ""

      ' REPLACE overwrites an existing row with the same unique key rather than failing on
      ' duplicates; the target table name is "gs" followed by gFile.
      sql = " REPLACE INTO gs" & gFile & " ( "
      sql = sql & " gs_week, gs_section, gs_saup, gs_weibgu, gs_chart, gs_yuhyung, gs_ackgubun, gs_inymd, gs_gidup, gs_dup, gs_skcode, gs_specialcode, gs_sanghae, gs_skgubun, "
      sql = sql & " gs_susul, gs_kwamok, gs_ymd, gs_chakgyungro, gs_ibgyungro, gs_result, gs_yulaek, gs_sutak, gs_etc1, gs_etc2, gs_etc3, gs_etc4, gs_etc5 ) "

      sql = sql & " VALUES ( "
      sql = sql & " '" & SqlStr(gsR.Week, 0) & "', '" & SqlStr(gsR.Section, 0) & "', '" & SqlStr(gsR.Saup, 0) & "', '" & SqlStr(gsR.Weibgu, 0) & "', '" & SqlStr(gsR.Chart, 0) & "', '" & SqlStr(gsR.Yuhyung, 0) & "', '" & SqlStr(gsR.ackGubun, 0) & "', '" & SqlStr(gsR.Inymd, 0) & "', "
      ' giDup and Dup are written unquoted as numbers; all other values are escaped with SqlStr
      ' and quoted.
      sql = sql & " " & gsR.giDup & ", " & gsR.Dup & ", '" & SqlStr(gsR.skCode, 0) & "', '" & SqlStr(gsR.specialCode, 0) & "', '" & SqlStr(gsR.Sanghae, 0) & "', '" & SqlStr(gsR.skGubun, 0) & "', '" & SqlStr(gsR.Susul, 0) & "', '" & SqlStr(gsR.Kwamok, 0) & "', "
      sql = sql & " '" & SqlStr(gsR.Ymd, 0) & "', '" & SqlStr(gsR.Chakgyungro, 0) & "', '" & SqlStr(gsR.Ibgyungro, 0) & "', '" & SqlStr(gsR.Result, 0) & "', '" & SqlStr(gsR.yulAek, 0) & "', '" & SqlStr(gsR.Sutak, 0) & "', '" & SqlStr(gsR.docKind, 0) & "', '" & SqlStr(gsR.docMeonheo, 0) & "', "
      ' The last three values fill gs_etc3 to gs_etc5 from skMyung, Part and Etc5, matching the
      ' mapping made by gsStructureSetting.
      sql = sql & " '" & SqlStr(gsR.skMyung, 0) & "', '" & SqlStr(gsR.Part, 0) & "', '" & SqlStr(gsR.Etc5, 0) & "' ) "
      My_EXECUTE(myCon, sql, gdbName)

      Exit Sub

   End Sub

   Public Function getGsBase(gFile As String) As String
      ' The 27 columns here must stay in the same order as the 27 values built by getGsInsert and
      ' gsInsertTable; adding a column means changing all three.
      Dim sqlBase As String = " REPLACE INTO gs" & gFile & " ( " & vbCrLf &
         "      gs_week, gs_section, gs_saup, gs_weibgu, gs_chart, gs_yuhyung, gs_ackgubun, gs_inymd, gs_gidup, gs_dup, gs_skcode, gs_specialcode, gs_sanghae, gs_skgubun, " & vbCrLf &
         "      gs_susul, gs_kwamok, gs_ymd, gs_chakgyungro, gs_ibgyungro, gs_result, gs_yulaek, gs_sutak, gs_etc1, gs_etc2, gs_etc3, gs_etc4, gs_etc5 ) "

      Return sqlBase
   End Function

   Public Function getGsInsert(gsR As gsRecord) As String
      Dim insert As String
      ' skMyung is escaped once here and then used without SqlStr below, so it must not be wrapped
      ' again or its quotes would be doubled twice.
      gsR.skMyung = SqlStr(gsR.skMyung, 0)
      ' Returns one parenthesised tuple without the VALUES keyword so excecutSqlList can join
      ' several into one statement.
      insert = " ( '" & SqlStr(gsR.Week, 0) & "', '" & SqlStr(gsR.Section, 0) & "', '" & SqlStr(gsR.Saup, 0) & "', '" & SqlStr(gsR.Weibgu, 0) & "', '" & SqlStr(gsR.Chart, 0) & "', '" & SqlStr(gsR.Yuhyung, 0) & "', '" & SqlStr(gsR.ackGubun, 0) & "', '" & SqlStr(gsR.Inymd, 0) & "', " & vbCrLf &
        "        " & gsR.giDup & ", " & gsR.Dup & ", '" & SqlStr(gsR.skCode, 0) & "', '" & SqlStr(gsR.specialCode, 0) & "', '" & SqlStr(gsR.Sanghae, 0) & "', '" & SqlStr(gsR.skGubun, 0) & "', '" & SqlStr(gsR.Susul, 0) & "', '" & SqlStr(gsR.Kwamok, 0) & "', " & vbCrLf &
        "        '" & SqlStr(gsR.Ymd, 0) & "', '" & SqlStr(gsR.Chakgyungro, 0) & "', '" & SqlStr(gsR.Ibgyungro, 0) & "', '" & SqlStr(gsR.Result, 0) & "', '" & SqlStr(gsR.yulAek, 0) & "', '" & SqlStr(gsR.Sutak, 0) & "', '" & SqlStr(gsR.docKind, 0) & "', '" & SqlStr(gsR.docMeonheo, 0) & "', " & vbCrLf &
        "        '" & gsR.skMyung & "', '" & SqlStr(gsR.Part, 0) & "', '" & SqlStr(gsR.Etc5, 0) & "' ) "
      Return insert

   End Function

   Private Sub gtTableInsert(ByRef odeR As modChunggu.DBEntri, giR As giRecord)
      ' The gt row is built from the month, claim and check values of odeR plus the header, then
      ' written to the gt table named by dbGFile in dbGDbName.
      gtInsertTable(gtStructureSetting(odeR, giR, odeR.dbYm, odeR.dbChunggu, odeR.dbBowanCheck), giR, odeR.dbGFile, odeR.dbGDbName, odeR.dbVersion)
   End Sub

End Module
