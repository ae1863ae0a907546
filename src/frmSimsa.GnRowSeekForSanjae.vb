Partial Public Class frmSimsa
    Inherits System.Windows.Forms.Form

#Region "Private Method"

    ''' <summary>
    ''' Writes Kumak1 and Kumak2 into column 3 of the fourth sheet of the Western-medicine detail.
    ''' frmDetail_Y must be set and its sheet must have at least 31 rows. Codes are trimmed before
    ''' comparison, and a code pair matched by no branch writes nothing.
    ''' </summary>
    Private Sub gnRowSeekForSanjae_Yang(hCode As String, mCode As String, Kumak1 As Double, Kumak2 As Double)
        '처방인경우 신청단가를 넣어준다.
        If Trim(hCode) = "01" And Trim(mCode) = "01" Then
            ' For item codes 01/01 to 01/04, Kumak1 goes to the item's own row (0 to 3) and also
            ' to row 5. The 02/01 to 02/04 branch writes row 5 as well, so row 5 is written by
            ' every record in these five branches.
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 0,  3, Kumak1)
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 5,  3, Kumak1)

        ElseIf Trim(hCode) = "01" And Trim(mCode) = "02" Then
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 1,  3, Kumak1)
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 5,  3, Kumak1)

        ElseIf Trim(hCode) = "01" And Trim(mCode) = "03" Then
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 2,  3, Kumak1)
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 5,  3, Kumak1)

        ElseIf Trim(hCode) = "01" And Trim(mCode) = "04" Then
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 3,  3, Kumak1)
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 5,  3, Kumak1)

        ElseIf Trim(hCode) = "02" And (Trim(mCode) = "01" Or Trim(mCode) = "02" Or Trim(mCode) = "03" Or Trim(mCode) = "04") Then
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 4,  3, Kumak1)
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 5,  3, Kumak1)

        ElseIf Trim(hCode) = "02" And Trim(mCode) = "07" Then
            ' Item 02/07 puts Kumak1 on row 7 and on row 17. Row 17 is the shared second target of
            ' most later branches. Item 02/09 skips this branch and reaches the last one, which
            ' also writes rows 7 and 17.
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 7,  3, Kumak1)
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 17, 3, Kumak1)

        ElseIf Trim(hCode) = "03" Then
            ' Categories 03 and 04 match on hCode alone, whatever mCode is. Both put Kumak1 on row
            ' 6 and differ only in the Kumak2 row: 22 for category 03 and 23 for category 04.
            ' Kumak2 is first used here.
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 6,  3, Kumak1)
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 22, 3, Kumak2)

        ElseIf Trim(hCode) = "04" Then
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 6,  3, Kumak1)
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 23, 3, Kumak2)

        ElseIf Trim(hCode) = "05" Then
            ' Categories 05 and 06 ignore mCode. Category 06 also writes row 18 and sends Kumak2
            ' to row 25 instead of row 24.
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 9,  3, Kumak1)
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 17, 3, Kumak1)
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 24, 3, Kumak2)

        ElseIf Trim(hCode) = "06" Then
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 9,  3, Kumak1)
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 17, 3, Kumak1)
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 18, 3, Kumak1)
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 25, 3, Kumak2)

        ElseIf Trim(hCode) = "07" And Trim(mCode) = "01" Then
            ' Category 07 needs mCode 01. Any other item of category 07 falls through every branch
            ' and writes nothing.
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 9,  3, Kumak1)
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 17, 3, Kumak1)
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 26, 3, Kumak2)

        ElseIf Trim(hCode) = "08" Then
            ' The outcome is that mCode 02 puts Kumak1 on row 11 and every other mCode puts it on
            ' row 9. For example, 08/03 writes rows 9, 17 and 28.
            If Trim(mCode) = "02" Then
                ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 11, 3, Kumak1)
            Else
                If Trim(mCode) <> "02" Then
                    ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 9, 3, Kumak1)
                End If
            End If

            ' Row 17 takes Kumak1 for most codes from 02/07 onward, so it is written in addition
            ' to the item row.
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 17, 3, Kumak1)
            If Trim(mCode) = "03" Then
                ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 28, 3, Kumak2)
            Else
                ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 27, 3, Kumak2)
            End If

        ElseIf Trim(hCode) = "09" Then
            ' Category 09 reverses the usual item choice: mCode 03 goes to row 9 and every other
            ' mCode goes to row 14. Kumak2 always lands on row 19, whatever the item.
            If Trim(mCode) = "03" Then
                ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 9, 3, Kumak1)
            Else
                ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 14, 3, Kumak1)
            End If

            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 17, 3, Kumak1)
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 19, 3, Kumak2)

        ElseIf Trim(hCode) = "10" Then
            ' Category 10 ignores mCode and writes rows 9 and 17 with Kumak1 and row 20 with
            ' Kumak2.
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 9, 3, Kumak1)
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 17, 3, Kumak1)
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 20, 3, Kumak2)

        ElseIf Trim(hCode) = "11" Or Trim(hCode) = "14" Then
            ' Categories 11 and 14 share these four rows. The three Kumak1 rows are those of
            ' category 06 with row 16 in place of row 9.
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 16, 3, Kumak1)
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 17, 3, Kumak1)
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 18, 3, Kumak1)
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 21, 3, Kumak2)

        ElseIf Trim(hCode) = "12" Then
            ' Category 12 ignores mCode and writes rows 12, 17 and 30.
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 12, 3, Kumak1)
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 17, 3, Kumak1)
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 30, 3, Kumak2)

        ElseIf Trim(hCode) = "15" Then
            ' mCode 04 and the Else both choose row 16, so only items 02, 03 and 06 lead to a
            ' different row. For example, 15/03 writes rows 10, 17 and 30.
            If Trim(mCode) = "02" Then
                ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 9, 3, Kumak1)
            ElseIf Trim(mCode) = "03" Then
                ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 10, 3, Kumak1)
            ElseIf Trim(mCode) = "04" Then
                ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 16, 3, Kumak1)
            ElseIf Trim(mCode) = "06" Then
                ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 14, 3, Kumak1)
            Else
                ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 16, 3, Kumak1)
            End If

            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 17, 3, Kumak1)
            ' With hCode 15, mCode 09 sends Kumak2 to row 29 and every other mCode sends it to row
            ' 30, the same row hCode 12 uses.
            If Trim(mCode) = "09" Then
                ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 29, 3, Kumak2)
            Else
                ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 30, 3, Kumak2)
            End If

        ElseIf Trim(hCode) = "16" Or (Trim(hCode) = "02" And Trim(mCode) = "09") Then
            ' This branch handles hCode 16 with any mCode, and also 02/09, because the earlier
            ' category 02 tests list only items 01 to 04 and 07. It writes no Kumak2. An hCode not
            ' listed here, such as 13, writes nothing.
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 7, 3, Kumak1)
            ValueToSpread(frmDetail_Y.sprDetail.Sheets(3), 17, 3, Kumak1)
        End If

    End Sub

    ''' <summary>
    ''' Oriental-medicine counterpart of the Western routine. Each branch writes its rows and then
    ''' leaves the routine. frmDetail_H must be set.
    ''' </summary>
    Private Sub gnRowSeekForSanjae_Han(hCode As String, mCode As String, etc2 As String, Kumak1 As Double, Kumak2 As Double)
        '처방인경우 신청단가를 넣어준다.
        If Trim(hCode) = "01" And Trim(mCode) = "01" Then
            ' Unlike the Western routine, each of the six branches for items 01/01 to 02/03 writes
            ' only its own row, rows 0 to 5 in that order, with no shared total row.
            ValueToSpread(frmDetail_H.sprDetail.Sheets(3), 0,  3, Kumak1)
            Exit Sub

        ElseIf Trim(hCode) = "01" And Trim(mCode) = "02" Then
            ValueToSpread(frmDetail_H.sprDetail.Sheets(3), 1,  3, Kumak1)
            Exit Sub

        ElseIf Trim(hCode) = "01" And Trim(mCode) = "03" Then
            ValueToSpread(frmDetail_H.sprDetail.Sheets(3), 2,  3, Kumak1)
            Exit Sub

        ElseIf Trim(hCode) = "02" And Trim(mCode) = "01" Then
            ValueToSpread(frmDetail_H.sprDetail.Sheets(3), 3,  3, Kumak1)
            Exit Sub

        ElseIf Trim(hCode) = "02" And Trim(mCode) = "02" Then
            ValueToSpread(frmDetail_H.sprDetail.Sheets(3), 4,  3, Kumak1)
            Exit Sub

        ElseIf Trim(hCode) = "02" And Trim(mCode) = "03" Then
            ValueToSpread(frmDetail_H.sprDetail.Sheets(3), 5,  3, Kumak1)
            Exit Sub

        ElseIf Trim(hCode) = "03" Then
            ' Category 03 ignores mCode and puts Kumak1 on row 6 and Kumak2 on row 21.
            ValueToSpread(frmDetail_H.sprDetail.Sheets(3), 6,  3, Kumak1)
            ValueToSpread(frmDetail_H.sprDetail.Sheets(3), 21, 3, Kumak2)
            Exit Sub

        ElseIf Trim(hCode) = "04" Then
            ' In the oriental sheet, hCode 04 and 05 write only Kumak2, to a row picked by the
            ' first character of etc2. An empty etc2 or any other first character lands on row 23.
            If Mid(etc2, 1, 1) = "1" Then
                ValueToSpread(frmDetail_H.sprDetail.Sheets(3), 14, 3, Kumak2)
            ElseIf Mid(etc2, 1, 1) = "2" Then
                ValueToSpread(frmDetail_H.sprDetail.Sheets(3), 15, 3, Kumak2)
            ElseIf Mid(etc2, 1, 1) = "3" Then
                ValueToSpread(frmDetail_H.sprDetail.Sheets(3), 16, 3, Kumak2)
            ElseIf Mid(etc2, 1, 1) = "4" Then
                ValueToSpread(frmDetail_H.sprDetail.Sheets(3), 17, 3, Kumak2)
            Else
                ValueToSpread(frmDetail_H.sprDetail.Sheets(3), 23, 3, Kumak2)
            End If

            Exit Sub

        ElseIf Trim(hCode) = "05" Then
            ' Category 05 uses rows 18 to 20 for the first characters 1 to 3. A first character of
            ' 4, which category 04 sends to row 17, falls through to row 23 here.
            If Mid(etc2, 1, 1) = "1" Then
                ValueToSpread(frmDetail_H.sprDetail.Sheets(3), 18, 3, Kumak2)
            ElseIf Mid(etc2, 1, 1) = "2" Then
                ValueToSpread(frmDetail_H.sprDetail.Sheets(3), 19, 3, Kumak2)
            ElseIf Mid(etc2, 1, 1) = "3" Then
                ValueToSpread(frmDetail_H.sprDetail.Sheets(3), 20, 3, Kumak2)
            Else
                ValueToSpread(frmDetail_H.sprDetail.Sheets(3), 23, 3, Kumak2)
            End If

            Exit Sub

        ElseIf Trim(hCode) = "15" Then
            '(15)치과레진인경우
            If Trim(mCode) = "03" Then
                ' Here mCode 03 maps to row 9 and 04 to row 10, which differs from the Western
                ' category 15, where 03 maps to row 10. Kumak2 always goes to row 22.
                ValueToSpread(frmDetail_H.sprDetail.Sheets(3), 9, 3, Kumak1)
            ElseIf Trim(mCode) = "04" Then
                ValueToSpread(frmDetail_H.sprDetail.Sheets(3), 10, 3, Kumak1)
            Else
                ValueToSpread(frmDetail_H.sprDetail.Sheets(3), 11, 3, Kumak1)
            End If

            ValueToSpread(frmDetail_H.sprDetail.Sheets(3), 22, 3, Kumak2)
            Exit Sub

        ElseIf Trim(hCode) = "16" And Trim(mCode) = "01" Then
            ' Only item 01 of category 16 reaches row 7. For example, 16/02 falls to the Else and
            ' lands on row 8.
            ValueToSpread(frmDetail_H.sprDetail.Sheets(3), 7, 3, Kumak1)
            Exit Sub

        Else
            ' The Else catches every pair not matched above, for example 01/04, 02/04 or any
            ' unknown hCode. Because of this, every call writes at least one cell, unlike the
            ' Western routine.
            ValueToSpread(frmDetail_H.sprDetail.Sheets(3), 8, 3, Kumak1)
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Reads the user setting on each call. If the setting cannot be read, False is returned, so
    ''' fixed-fee colouring is applied by default.
    ''' </summary>
    Private Function get정액수가색적용안함() As Boolean
        ' A new settings object is created on each call, so the value is read fresh every time.
        ' Any exception while creating the object or reading the value gives False.
        Try
            Return New My.MySettings().Simsa_정액수가색적용안함
        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region

End Class
