' Draws one patient's therapeutic-diet nutrition ledger on a Spread sheet. FoodMMngFormDisplay
' first draws the fixed eight-row header with FoodManagementFormHeaderDisplay. It then walks the
' caller's date list, reads each day's besiklist rows with FoodManagementListRead, and passes them
' to FoodMMngFormDisplay_sub. Records travel in 1-based EMRFoodManagementRecord arrays whose index
' 0 is never filled, and each record holds four meal slots in eblR(1) to eblR(4).
' BesikListFormDisplay_sub appends one sheet row per record after the sheet's existing rows, so
' rows land below the header when the header is drawn first.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient
Imports pelnodexCalculateStructure.modStructure
Imports garviLin.modEMRStructure
Imports pelnodexModComSpread.modComSpread
Imports pelnodexModCommon.modCommon

Partial Public Class clsSprDisp

    ''' <summary>
    ''' Renders records 1 to UBound, one new row each, with the date cell and four identical
    ''' 11-column slot blocks.
    ''' </summary>
    Private Sub BesikListFormDisplay_sub(
                                        ByVal sprObj As FpSpread,
                                        ByVal oefmR() As EMRFoodManagementRecord
                                        )
        ' Layout is suspended so the many span and border calls do not relayout cell by cell; it
        ' is resumed at the end only if the control still exists.
        sprObj.SuspendLayout()

        Dim i, j, n As Integer
        ' Holds the last date written. A date cell is written only when Ymd changes, so the first
        ' record always gets one unless its Ymd trims to empty.
        Dim iYmd As String = ""
        Dim col As Integer
        Dim sv As SheetView = sprObj.ActiveSheet

        With sv
            ' Index 0 is a placeholder, so an array holding only that element draws nothing.
            If UBound(oefmR) > 0 Then
                For i = 1 To UBound(oefmR)
                    .RowCount += 1
                    n = sv.RowCount - 1
                    ' Only the first of consecutive same-date records shows the date. This relies
                    ' on the input being sorted by date, as the ORDER BY in FoodManagementListRead
                    ' provides.
                    If iYmd <> Trim(oefmR(i).Ymd) Then
                        AddSpanSet(sprObj.ActiveSheet, n, 1, 1, 4, vbFormat(oefmR(i).Ymd, "0000-00-00"), , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                        iYmd = Trim(oefmR(i).Ymd)
                    End If
                    ' Each slot's start column is j*10 minus an offset: j=1 gives 10-5=5, j=2
                    ' gives 20-4=16, j=3 gives 30-3=27, and j=4 gives 40-2=38. Blocks therefore
                    ' start 11 columns apart.
                    For j = 1 To 4
                        Select Case j
                            Case 1
                                col = 5
                            Case 2
                                col = 4
                            Case 3
                                col = 3
                            Case 4
                                col = 2
                        End Select
                        col = j * 10 - col
                        ' The checkbox is ticked only when Chk is exactly "1"; empty or any other
                        ' value leaves it unchecked.
                        CheckBoxSet(sprObj.ActiveSheet, n, col, 1, 1, "", , IIf(oefmR(i).eblR(j).Chk = "1", True, False), CellHorizontalAlignment.Center, CellVerticalAlignment.Center, "L")
                        ' Within a block, col+1 holds the time, col+2 to col+4 bName, col+5 to
                        ' col+7 bbName, col+8 to col+9 Calory, and col+10 Memo. For j=1 the block
                        ' ends at 15, just before the next block at 16.
                        AddSpanSet(sprObj.ActiveSheet, n, col + 1, 1, 1, vbFormat(oefmR(i).eblR(j).oTime, "00:00"), , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                        AddSpanSet(sprObj.ActiveSheet, n, col + 2, 1, 3, oefmR(i).eblR(j).bName, , CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
                        AddSpanSet(sprObj.ActiveSheet, n, col + 5, 1, 3, oefmR(i).eblR(j).bbName, , CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
                        AddSpanSet(sprObj.ActiveSheet, n, col + 8, 1, 2, oefmR(i).eblR(j).Calory, , CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
                        AddSpanSet(sprObj.ActiveSheet, n, col + 10, 1, 1, oefmR(i).eblR(j).Memo, , CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
                        ' The border column list does not depend on j. The same borders are
                        ' therefore applied to the row on each of the four passes.
                        Dim Col_Chk() As Integer = {4, 5, 6, 9, 12, 14, 15, 16, 17, 20, 23, 25, 26, 27, 28, 31, 34, 36, 37, 38, 39, 42, 45, 47}
                        '사용중인 모든 셀의 테두리 설정
                        For Each col In Col_Chk
                            ' The For Each reuses col. This is harmless only because col is
                            ' recomputed at the top of the next j pass.
                            BorderSet(sprObj.ActiveSheet, n, col, n, col, Nothing, False, False, True, False)
                        Next
                        ' Applies one border call across columns 1 to 48 of the whole row.
                        BorderSet(sprObj.ActiveSheet, n, 1, n, 48, Nothing, True, False, True, True)
                    Next
                Next
            End If
        End With

        If sprObj IsNot Nothing AndAlso Not sprObj.IsDisposed Then sprObj.ResumeLayout()
    End Sub
    ''' <summary>
    ''' Returns False when the date list is missing or empty, or when the spread is disposed
    ''' mid-loop. Otherwise it returns True, even if no date produced any record.
    ''' </summary>
    Friend Function FoodMMngFormDisplay(ByVal sprObj As FpSpread, ByVal elR As emrListRecord) As Boolean
        If elR.ciList Is Nothing OrElse elR.ciList.Count = 0 Then Return False

        FoodManagementFormHeaderDisplay(sprObj)

        For Each c In elR.ciList

            ' DoEvents lets the UI repaint and show the progress text. The user may close the form
            ' during it, hence the disposal check right after.
            Call DoEvents(10)
            If sprObj Is Nothing OrElse sprObj.IsDisposed Then Return False

            ' Each date gets a fresh one-element array, so records from a previous date cannot
            ' carry over when the read finds nothing.
            Dim efmR(0) As EMRFoodManagementRecord
            ' Val turns Ymd into a number, and the mask renders an eight-digit year-month-day
            ' value as a bracketed Korean date label.
            lblProgress_Read(Format(Val(c.Ymd), "(0000년 00월 00일)"))
            If FoodManagementListRead(c.Saup, c.Chart, c.Ymd, efmR) Then

                FoodMMngFormDisplay_sub(sprObj, efmR)
            End If

        Next

        Return True
    End Function
    ''' <summary>
    ''' Fills oefmR from index 1 and returns True only when at least one row matched; with no rows
    ''' the array is left as passed in.
    ''' </summary>
    Private Function FoodManagementListRead(ByVal Saup As String, ByVal Chart As String, ByVal Ymd As String, ByRef oefmR() As EMRFoodManagementRecord) As Boolean
        Dim Dt As DataTable = Nothing
        ' Each value is passed through MySqlHelper.EscapeString, and & "" turns Nothing into an
        ' empty string before escaping.
        Dim SQL As String = " SELECT * FROM besiklist " &
                            vbLf & " WHERE bl_saup = '" & MySqlHelper.EscapeString(Saup & "") & "' " &
                            vbLf & " AND bl_ymd = '" & MySqlHelper.EscapeString(Ymd & "") & "' " &
                            vbLf & " AND bl_chart = '" & MySqlHelper.EscapeString(Chart & "") & "' "
        ' With Setup123 "Y", a row qualifies only when at least one slot has a gubun starting with
        ' 02 or 05 and that same slot's chk is "1". Otherwise the prefix alone suffices. The test
        ' is per row, so slots with other gubun values in a matching row are still copied.
        If UCase(WSREC.Setup123) = "Y" Then
            SQL = SQL & vbLf & " AND ( ( LEFT(bl_b_gubun, 2) IN ( '02', '05') AND bl_b_chk = '1' ) OR " &
                                "( LEFT(bl_l_gubun, 2) IN ( '02', '05') AND bl_l_chk = '1' ) OR " &
                                "( LEFT(bl_d_gubun, 2) IN ( '02', '05') AND bl_d_chk = '1' ) OR " &
                                "( LEFT(bl_k_gubun, 2) IN ( '02', '05') AND bl_k_chk = '1' ) ) "
        Else
            SQL = SQL & vbLf & " AND ( ( LEFT(bl_b_gubun, 2) IN ( '02', '05') ) OR " &
                                "( LEFT(bl_l_gubun, 2) IN ( '02', '05') ) OR " &
                                "( LEFT(bl_d_gubun, 2) IN ( '02', '05') ) OR " &
                                "( LEFT(bl_k_gubun, 2) IN ( '02', '05') ) ) "
        End If
        ' Date-first ordering is what lets the display write each date cell once per run of rows.
        SQL = SQL & vbLf & " ORDER BY bl_ymd ASC, bl_bscode ASC, bl_chart ASC "
        Dt = My_SELECT(DbConnection, SQL, WSREC.DBDir)

        Dim n As Integer
        If Dt.Rows.Count = 0 Then
            Dt.Dispose()
            Dt = Nothing
            Return False
        End If

        n = 0
        For Each R As DataRow In Dt.Rows
            n = n + 1
            ' ReDim Preserve grows the array by one per row and keeps earlier entries, so the k-th
            ' row lands at index k.
            ReDim Preserve oefmR(n)
            Call efmRecordClear(oefmR(n))
            With oefmR(n)
                .Auto = R.Item("bl_auto")
                .Saup = Trim(R.Item("bl_saup") & "")
                .Chart = Trim(R.Item("bl_chart") & "")
                .Ymd = Trim(R.Item("bl_ymd") & "")
                .yCheck = Trim(R.Item("bl_ycheck") & "")
                .yUser = Trim(R.Item("bl_yuser") & "")
                .yDate = Trim(R.Item("bl_ydate") & "")
                .yMemo = Trim(R.Item("bl_ymemo") & "")
                ' Creates five elements, 0 to 4. Slot 0 is unused, and slots 1 to 4 map to the
                ' bl_b_, bl_l_, bl_d_ and bl_k_ column groups.
                ReDim .eblR(4)
                ' A slot whose cancel column is "1" is skipped and keeps the blank element ReDim
                ' created. oTime, Calory and Memo are never read here.
                If Trim(Trim(R.Item("bl_b_cancel") & "")) <> "1" Then
                    .eblR(1).Chk = Trim(R.Item("bl_b_chk") & "")
                    .eblR(1).Gubun = Trim(R.Item("bl_b_gubun") & "")
                    .eblR(1).bName = Trim(R.Item("bl_b_name") & "")
                    .eblR(1).bGubun = Trim(R.Item("bl_b_bgubun") & "")
                    .eblR(1).bbName = Trim(R.Item("bl_b_bname") & "")
                End If
                If Trim(Trim(R.Item("bl_l_cancel") & "")) <> "1" Then
                    .eblR(2).Chk = Trim(R.Item("bl_l_chk") & "")
                    .eblR(2).Gubun = Trim(R.Item("bl_l_gubun") & "")
                    .eblR(2).bName = Trim(R.Item("bl_l_name") & "")
                    .eblR(2).bGubun = Trim(R.Item("bl_l_bgubun") & "")
                    .eblR(2).bbName = Trim(R.Item("bl_l_bname") & "")
                End If
                If Trim(Trim(R.Item("bl_d_cancel") & "")) <> "1" Then
                    .eblR(3).Chk = Trim(R.Item("bl_d_chk") & "")
                    .eblR(3).Gubun = Trim(R.Item("bl_d_gubun") & "")
                    .eblR(3).bName = Trim(R.Item("bl_d_name") & "")
                    .eblR(3).bGubun = Trim(R.Item("bl_d_bgubun") & "")
                    .eblR(3).bbName = Trim(R.Item("bl_d_bname") & "")
                End If
                If Trim(Trim(R.Item("bl_K_cancel") & "")) <> "1" Then
                    .eblR(4).Chk = Trim(R.Item("bl_k_chk") & "")
                    .eblR(4).Gubun = Trim(R.Item("bl_k_gubun") & "")
                    .eblR(4).bName = Trim(R.Item("bl_k_name") & "")
                    .eblR(4).bGubun = Trim(R.Item("bl_k_bgubun") & "")
                    .eblR(4).bbName = Trim(R.Item("bl_k_bname") & "")
                End If
            End With
        Next
        ' The table is released on both the empty and the filled path before returning.
        Dt.Dispose()
        Dt = Nothing

        Return True
    End Function
    ''' <summary>
    ''' Draws the title, the patient line and the two column-heading rows on the active sheet.
    ''' </summary>
    Private Sub FoodManagementFormHeaderDisplay(ByVal sprObj As FpSpread)
        sprObj.SuspendLayout()

        Dim sv As SheetView = sprObj.ActiveSheet

        With sv
            ' Setting RowCount to 8 leaves only the header rows, and freezing all eight keeps them
            ' visible while data rows below scroll.
            .RowCount = 8
            .FrozenRowCount = 8
            ' Grid lines are turned off, so the only lines shown are those set by BorderSet. The
            ' sheet prints landscape with zero margins.
            .HorizontalGridLine = New GridLine(GridLineType.None)
            .VerticalGridLine = New GridLine(GridLineType.None)
            .PrintInfo.Margin.Left = 0
            .PrintInfo.Margin.Right = 0
            .PrintInfo.Margin.Top = 0
            .PrintInfo.Margin.Bottom = 0
            .PrintInfo.Orientation = PrintOrientation.Landscape
            ' The title spans rows 0 to 1 across columns 0 to 49.
            AddSpanSet(sprObj.ActiveSheet, 0, 0, 2, 50, "치료식 영양관리 대장", New Font("돋움", 16, FontStyle.Bold Or FontStyle.Underline), CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' Row 3 pairs a label span with a value span taken from PatientRecord: chart, name,
            ' sex/age and birth date.
            AddSpanSet(sprObj.ActiveSheet, 3, 1, 1, 5, "차트번호 :", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 3, 6, 1, 6, PatientRecord.Chart, , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 3, 12, 1, 5, "수진자명 :", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 3, 17, 1, 7, PatientRecord.CSuname, , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 3, 24, 1, 5, "성/나이 :", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 3, 29, 1, 8, PatientRecord.Sex & "/" & PatientRecord.Age, , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 3, 37, 1, 5, "생년월일 :", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 3, 42, 1, 7, vbFormat(PatientRecord.birthDay, "0000년 00월 00일"), , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' The date heading spans rows 6 to 7 over columns 1 to 6. Four 6-column groups follow
            ' at 7, 13, 19 and 25, each with a one-column C and a five-column heading in row 7.
            AddSpanSet(sprObj.ActiveSheet, 6, 1, 2, 6, "해당일자", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 6, 7, 1, 6, "아침", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 7, 7, 1, 1, "C", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 7, 8, 1, 5, "식이", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 6, 13, 1, 6, "점심", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 7, 13, 1, 1, "C", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 7, 14, 1, 5, "식이", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 6, 19, 1, 6, "저녁", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 7, 19, 1, 1, "C", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 7, 20, 1, 5, "식이", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 6, 25, 1, 6, "기타", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 7, 25, 1, 1, "C", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 7, 26, 1, 5, "식이", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' The last group spans columns 31 to 48: C at 31, content at 32 to 44 and user at 45
            ' to 48.
            AddSpanSet(sprObj.ActiveSheet, 6, 31, 1, 18, "치료식(멸균식) 영양관리", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 7, 31, 1, 1, "C", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 7, 32, 1, 13, "내용", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 7, 45, 1, 4, "사용자", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' These are pairs of adjacent columns at each group boundary (6|7, 12|13, 18|19,
            ' 24|25, 30|31, 44|45). Each pair gets the per-column border call below.
            Dim Col_Chk() As Integer = {6, 7, 12, 13, 18, 19, 24, 25, 30, 31, 44, 45}
            ' Borders the whole two-row heading block, columns 1 to 48, with every flag set.
            BorderSet(sprObj.ActiveSheet, 6, 1, 7, 48, Nothing, True, True, True, True)
            For Each col In Col_Chk
                BorderSet(sprObj.ActiveSheet, 6, col, 7, col, Nothing, False, False, True, False)
            Next
            ' One more call on row 6 alone, columns 7 to 48, with a single flag set. It separates
            ' the group titles from the sub-headings beneath them.
            BorderSet(sprObj.ActiveSheet, 6, 7, 6, 48, Nothing, False, False, False, True)
        End With

        If sprObj IsNot Nothing AndAlso Not sprObj.IsDisposed Then sprObj.ResumeLayout()
    End Sub
End Class
