' Draws a multi-day check grid on the active sheet of a spread control, with three date slots side
' by side in each block. The calls depend on each other through state kept in cell tags on row 0:
' the last block's MenuCheck, the date slot filled last (0–2) and the block's top row. Successive
' calls therefore fill slots 0, 1 and 2 of one block, then start a new block below it. Each block
' has a date and M/D/E/N shift header, one row per item, and a name and sign area at the bottom.
Imports System.Data.SqlClient
Imports pelnodexCalculateStructure
Imports pelnodexChPrint
Imports pelnodexControls
Imports pelnodexModCommon
Imports pelnodexModComSpread
Imports pelnodexModels
Imports pelnodexRefInterface
Imports pelnodexVarSetup
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports GrapeCity.Spreadsheet.Data
Imports GrapeCity.Win.PluginInputMan
Imports MySql.Data.MySqlClient

Partial Public Class clsSprDisp
    ''' <summary>
    ''' ontpsListR gives the item rows and the date, taken from its first element. Each array in
    ''' ListNtps is one set of shift records whose Menu values match item rows. Layout is suspended
    ''' for the whole build and resumed at the end.
    ''' </summary>
    Private Sub ntpFormDisplay_sub(sprObj As FpSpread, ListNtps As List(Of emrNtpsRecord()), ontpsListR() As emrNtpsRecord)
        sprObj.SuspendLayout()
        Dim sMenu As String
        Dim ChkR As Integer
        Dim ChkC As Integer
        Dim TimeC As Integer
        Dim lstNo As Integer
        Dim chkFirstRow As Boolean
        Dim aSheetView As SheetView
        aSheetView = sprObj.ActiveSheet

        sMenu = ""
        lstNo = 0
        chkFirstRow = False

        If ontpsListR IsNot Nothing Then
            ' Val turns an empty tag into 0, so a blank sheet is treated as having slot 0 filled.
            lstNo = Val(aSheetView.Cells(0, 1).Tag)
            'sheet 첫번째
            If Val(aSheetView.Cells(0, 1).Tag) = 2 Or Trim(aSheetView.Cells(0, 0).Tag & "") <> ontpsListR(0).MenuCheck Then
                chkFirstRow = True
            End If

            Dim TopRow As Integer
            If chkFirstRow = True Then
                lstNo = 0
                ' A new block is appended at the current end of the sheet. It takes Length+6 rows:
                ' a date row, a shift row, one row per item, a name row, two sign rows and a
                ' closing row.
                TopRow = aSheetView.RowCount '시행일 
                ChkR = TopRow
                aSheetView.RowCount += ontpsListR.Length + 6

                ' The page break is only set when the block does not begin within the first rows
                ' of the sheet.
                If ChkR > 6 Then
                    aSheetView.SetRowPageBreak(ChkR, True)
                End If
                Call AddSpanSet(sprObj.ActiveSheet, TopRow, 1, 1, 12, "년 월 일")
                Call AddSpanSet(sprObj.ActiveSheet, TopRow + 1, 1, 1, 12, "시행구분")

                ' Each date slot is 12 columns wide, starting at 13, 25 and 37, and holds four
                ' 3-column shift groups. For slot 1, D starts at 25+3 = 28.
                For i = 0 To 2
                    Call AddSpanSet(sprObj.ActiveSheet, TopRow + 1, 13 + i * 12, 1, 3, "M")
                    Call AddSpanSet(sprObj.ActiveSheet, TopRow + 1, 16 + i * 12, 1, 3, "D")
                    Call AddSpanSet(sprObj.ActiveSheet, TopRow + 1, 19 + i * 12, 1, 3, "E")
                    Call AddSpanSet(sprObj.ActiveSheet, TopRow + 1, 22 + i * 12, 1, 3, "N")
                Next


                sprObj.ActiveSheet.BorderSet(TopRow, 1, TopRow + 1, 48, Nothing, True, True, False, True)
                sprObj.ActiveSheet.BorderSet(TopRow, 1, TopRow, 48, Nothing, False, False, False, True)

                Dim aryDataStartCol = {13, 13 + 12, 13 + 24}
                For Each nDataStartCol As Integer In aryDataStartCol
                    sprObj.ActiveSheet.BorderSet(TopRow, nDataStartCol, TopRow + 1, nDataStartCol, Nothing, True, False, False, False)
                Next
                Dim aryMNDCols = {16, 19, 22, 28, 31, 34, 40, 43, 46, 49}
                For Each nMNDCol In aryMNDCols
                    sprObj.ActiveSheet.BorderSet(IIf(nMNDCol = 49, TopRow, TopRow + 1), nMNDCol, TopRow + 1, nMNDCol, Nothing, True, False, False, False)
                Next

                For j As Integer = 0 To UBound(ontpsListR)
                    With ontpsListR(j)
                        ' The section name is written only on the first row of each run of equal
                        ' Section and SectionName, so rows of one section must be consecutive to
                        ' share a label.
                        If sMenu <> .Section & .SectionName Then
                            Call AddSpanSet(sprObj.ActiveSheet, TopRow + 2, 1, 1, 4, .SectionName)
                            sprObj.ActiveSheet.BorderSet(TopRow + 1, 1, TopRow + 1, 48, Nothing, False, False, False, True)
                            sMenu = .Section & .SectionName
                        Else
                            sprObj.ActiveSheet.BorderSet(TopRow + 1, 5, TopRow + 1, 48, Nothing, False, False, False, True)
                        End If

                        Call AddSpanSet(sprObj.ActiveSheet, TopRow + 2, 5, 1, 8, .Myung)
                        ' The item's Menu key is kept in the column-0 tag so that records can
                        ' later find their row by key.
                        sprObj.ActiveSheet.Cells(TopRow + 2, 0).Tag = .Menu
                        Dim aryMNCols = {1, 5, 13, 14, 16, 17, 19, 20, 22, 23, 25, 26, 28, 29, 31, 32, 34, 35, 37, 38, 40, 41, 43, 44, 46, 47, 49}
                        For Each nMNCol In aryMNCols
                            sprObj.ActiveSheet.BorderSet(TopRow + 2, nMNCol, TopRow + 2, nMNCol, Nothing, True, False, False, False)
                        Next
                        TopRow += 1
                    End With
                Next

                ' After the loop TopRow has advanced by the item count. TopRow+2 is therefore the
                ' row after the last item: one name row follows, then two sign rows.
                Call AddSpanSet(sprObj.ActiveSheet, TopRow + 2, 1, 3, 4, "간호사")
                Call AddSpanSet(sprObj.ActiveSheet, TopRow + 2, 5, 1, 8, "성명")
                Call AddSpanSet(sprObj.ActiveSheet, TopRow + 3, 5, 2, 8, "Sign")

                Dim aryMSidesCols = {5, 13, 16, 19, 22, 25, 28, 31, 34, 37, 40, 43, 46}
                For Each nMSidesCol In aryMSidesCols
                    sprObj.ActiveSheet.BorderSet(TopRow + 2, nMSidesCol, TopRow + 4, nMSidesCol, Nothing, True, False, False, False)
                Next

                sprObj.ActiveSheet.BorderSet(TopRow + 2, 4, TopRow + 2, 48, Nothing, False, False, False, True)
                sprObj.ActiveSheet.BorderSet(TopRow + 2, 1, TopRow + 4, 48, Nothing, True, True, False, False)
                sprObj.ActiveSheet.BorderSet(TopRow + 2, 49, TopRow + 4, 49, Nothing, True, False, False, False)

                sprObj.ActiveSheet.BorderSet(TopRow + 5, 1, TopRow + 5, 48, Nothing, False, True, False, False)
                ' The space in column 0 marks the closing row, which is the last row of the block.
                aSheetView.Cells(TopRow + 5, 0).Value = " "
            Else
                ' The next free slot of the existing block is used, and its top row is read back
                ' from the row-0 tag.
                lstNo = lstNo + 1
                ChkR = Val(aSheetView.Cells(0, 2).Tag)
            End If

            ' Nothing is filled and the row-0 tags are left unchanged when ListNtps is empty, even
            ' if a new block layout was just drawn.
            If ListNtps.Count Then
                Select Case lstNo
                    Case 0
                        ChkC = 13
                    Case 1
                        ChkC = 13 + 12
                    Case 2
                        ChkC = 13 + 24
                End Select
                Call AddSpanSet(sprObj.ActiveSheet, ChkR, ChkC, 1, 12, vbFormat(ontpsListR(0).Ymd, "0000-00-00"))
                For Each ontpsListLn In ListNtps
                    TopRow = ChkR
                    For j As Integer = 0 To UBound(ontpsListLn)
                        With ontpsListLn(j)
                            Select Case .Shift
                                Case "M"
                                    TimeC = ChkC
                                Case "D"
                                    TimeC = ChkC + 3
                                Case "E"
                                    TimeC = ChkC + 6
                                Case "N"
                                    TimeC = ChkC + 9
                            End Select

                            ' The scan runs from the first item row to the end of the sheet and
                            ' matches on the column-0 tag. A check mark and the time are written
                            ' only when Check is "1".
                            For r As Integer = ChkR + 2 To sprObj.ActiveSheet.RowCount - 1
                                If Trim(sprObj.ActiveSheet.Cells(r, 0).Tag) = Trim(ontpsListLn(j).Menu) Then
                                    If Trim(.Check) = "1" Then
                                        Call AddSpanSet(sprObj.ActiveSheet, r, TimeC, 1, 1, "√", New Font("돋움", 10, FontStyle.Bold))
                                        Call AddSpanSet(sprObj.ActiveSheet, r, TimeC + 1, 1, 2, vbFormat(.cTime, "00:00"))
                                    End If
                                End If
                            Next
                        End With
                    Next

                    Dim username = ontpsListLn(0).Username
                    If username <> "" Then
                        Dim ml As String = ""
                        Dim sg As Image = Nothing
                        Dim ret = SignLoad_member(username, ml, sg, DicUserSign)
                        If ret Then
                            ' TopRow equals ChkR here, so the name row is ChkR+Length+2. With 5
                            ' items and ChkR 10, items use rows 12–16, the name goes on row 17 and
                            ' the sign image on rows 18–19. TimeC is the shift column of the
                            ' array's last record.
                            Call AddSpanSet(sprObj.ActiveSheet, TopRow + UBound(ontpsListR) + 3, TimeC, 1, 3, ml)
                            Call ImageSet(sprObj.ActiveSheet, TopRow + UBound(ontpsListR) + 4, TimeC, 2, 3, sg)
                        End If
                    End If
                Next

                ' State is saved for the next call: item set, slot used and block top row.
                aSheetView.Cells(0, 0).Tag = Trim(ontpsListR(0).MenuCheck)
                aSheetView.Cells(0, 1).Tag = lstNo
                aSheetView.Cells(0, 2).Tag = ChkR

                aSheetView = Nothing

            End If

        End If
        ' ResumeLayout is skipped if the control has already been disposed.
        If sprObj IsNot Nothing AndAlso Not sprObj.IsDisposed Then sprObj.ResumeLayout()
    End Sub

End Class
