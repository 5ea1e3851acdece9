' Builds the fixed eight-row header of the I/O Sheet on a Spread control's active sheet: a two-row
' title, a patient line filled from PatientRecord, and a bordered four-row column header for
' intake and output. IOSheetFormHeaderDisplay suspends layout, resets the sheet to eight frozen
' rows and sets print options. It then writes the title and patient line and picks one of four
' header layouts from the ward flags Diet종류추가 and Dietcc추가. Those flags decide whether the Diet
' group gets a 종류 column, a dietcc column, both or neither. Each layout ends its Output group at
' column 45 and puts Username in columns 46–48, so one outer border over columns 1–48 fits all of
' them.
Imports FarPoint.Win.Spread
Imports pelnodexModComSpread
Imports pelnodexModCommon

Partial Public Class clsSprDisp


    ''' <summary>
    ''' Draws the whole header in one pass. PatientRecord and BaseListData.병동 are read once, during
    ''' the call, so they must hold the current patient and ward settings beforehand; later changes
    ''' to them show only after this method runs again. sprObj must have an ActiveSheet, since it is
    ''' used before any check.
    ''' </summary>
    Private Sub IOSheetFormHeaderDisplay(ByVal sprObj As FarPoint.Win.Spread.FpSpread)
        ' Suspending layout lets the many span and border calls below run without a relayout after
        ' each one; ResumeLayout at the end undoes it.
        sprObj.SuspendLayout()

        ' sh is used for sheet-level settings, while the span and border helpers are handed
        ' sprObj.ActiveSheet directly; both refer to the same sheet.
        Dim sh As SheetView = sprObj.ActiveSheet

        ' Rows 0–7 are the header. Setting RowCount to 8 (the 08 literal is just 8) leaves no rows
        ' past the eighth on the sheet.
        sh.RowCount = 08
        ' All eight header rows are frozen, so any rows beyond them scroll underneath while the
        ' title, patient line and column header stay in view.
        sh.FrozenRowCount = 8

        ' Grid lines are turned off in both directions, so the only lines on screen or paper are
        ' the ones BorderSet draws further down.
        sh.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        sh.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        ' Print margins are set to 10 on every side and the page is printed landscape.
        sh.PrintInfo.Margin.Left = 10
        sh.PrintInfo.Margin.Right = 10
        sh.PrintInfo.Margin.Top = 10
        sh.PrintInfo.Margin.Bottom = 10
        sh.PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape

        ' Writes a single space into column 49, the last of the 50 columns the title span below
        ' covers (columns 0 through 49).
        sh.Cells(0, 49).Value = " "

        ' The helper's arguments are used throughout this file as start row, start column, rows
        ' spanned, columns spanned. Here the title covers rows 0–1 and columns 0–49 (2 × 50 cells)
        ' and is centred in the named font at 16 points, bold and underlined.
        Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 0, 0, 2, 50, "I/O Sheet", New System.Drawing.Font("돋움", 16, FontStyle.Underline Or FontStyle.Bold), CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

        ' Row 3 is the patient line, built as label/value pairs with centred labels and
        ' left-aligned values. 차트번호 is at columns 1–3 with its value at 4–8, and 수진자명 is at 10–12
        ' with its value at 13–18. Columns 9, 19, 29–30 and 37–39 are left empty as spacing.
        Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 3, 1, 1, 3, "차트번호 :", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
        ' Chart, name, sex, age and the bsCode value are copied from PatientRecord as they stand
        ' at this moment.
        Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 3, 4, 1, 5, PatientRecord.Chart, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
        Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 3, 10, 1, 3, "수진자명 :", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
        Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 3, 13, 1, 6, PatientRecord.CSuname, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
        ' Sex (columns 24–25) and age (27–28) are separate spans with a literal "/" in column 26
        ' between them, under the 성별/나이 label at columns 20–23.
        Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 3, 20, 1, 4, "성별/나이 :", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
        Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 3, 24, 1, 2, PatientRecord.Sex, Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
        Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 3, 26, 1, 1, "/", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
        Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 3, 27, 1, 2, PatientRecord.Age, Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
        Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 3, 31, 1, 2, "병실 :", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
        ' bsCode goes through vbFormat with the pattern "000/0000/00", and the result is converted
        ' with CStr before being placed in columns 33–36.
        Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 3, 33, 1, 4, CStr(vbFormat(PatientRecord.bsCode, "000/0000/00")), Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
        Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 3, 40, 1, 3, "출력일자", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
        ' The print date fills columns 43–48. In the Format pattern the Korean characters are
        ' literal text; MM and dd are zero-padded, so month 3 prints as 03.
        Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 3, 43, 1, 6, Format(Date.Now, "yyyy년 MM월 dd일"), Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

        ' Columns 13–48 get a fixed width of 32 whatever layout is chosen below. The loop leaves
        ' the widths of columns 0–12 and 49 unchanged.
        For j As Integer = 13 To 48
            sh.Columns(j).Width = 32
        Next

        ' Layout for Diet종류추가 only. The Diet group spans columns 14–19 as g (14), kcal (15) and 종류
        ' (16–19). Intake covers 13–34 and Output 35–45. The four branches test the four
        ' True/False combinations of the two flags; if the flags match none of them, rows 4–7 stay
        ' blank while the title and patient line are still drawn.
        If (BaseListData.병동.Diet종류추가 = True And BaseListData.병동.Dietcc추가 = False) Then
            ' Columns 1–12 are the same in all four layouts. 일자 fills columns 1–6 over rows 4–7,
            ' and 구/분 (column 7) and 시/간 (8–9) are each split into a top half at rows 4–5 and a
            ' bottom half at rows 6–7. 작성자 fills columns 10–12.
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 1, 4, 6, "일자", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 7, 2, 1, "구", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 7, 2, 1, "분", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 8, 2, 2, "시", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 8, 2, 2, "간", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 10, 4, 3, "작성자", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' Intake's width must equal the sum of its sub-groups. Here Oral / L-tube is 14
            ' columns (13–26), Fluid 6 (27–32) and Total 2 (33–34), giving 22.
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 13, 1, 22, "Intake", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' Oral / L-tube is built as O/L (13) + Diet (14–19) + Water (20) + Etc (21–26) = 14
            ' columns. Each group's units sit one row below it, in row 7.
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 13, 1, 14, "Oral / L-tube", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 13, 2, 1, "O/L", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 14, 1, 6, "Diet", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 14, 1, 1, "g", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 15, 1, 1, "kcal", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 16, 1, 4, "종류", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 20, 1, 1, "Water", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 20, 1, 1, "cc", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 21, 1, 6, "Etc", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 21, 1, 4, "내용", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 25, 1, 1, "cc", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 26, 1, 1, "kcal", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' Fluid spans rows 5–6 because it has no second-level heading, and its unit cells 종류,
            ' cc and kcal sit on row 7.
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 27, 2, 6, "Fluid", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 27, 1, 4, "종류", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 31, 1, 1, "cc", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 32, 1, 1, "kcal", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 33, 2, 2, "Total", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 33, 1, 1, "cc", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 34, 1, 1, "kcal", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' Output spans columns 35–45, which is 11 columns: Urine 35–36 (횟수 and cc), Stool 37,
            ' Vomit 38, Etc. 39, Total 40 and 비고 41–45. Stool through 비고 span rows 5–7 because
            ' they have no unit row.
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 35, 1, 11, "Output", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 35, 2, 2, "Urine", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 35, 1, 1, "횟수", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 36, 1, 1, "cc", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 37, 3, 1, "Stool", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 38, 3, 1, "Vomit", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 39, 3, 1, "Etc.", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 40, 3, 1, "Total", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 41, 3, 5, "비고", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' Username fills columns 46–48 over all four header rows, the same in every layout.
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 46, 4, 3, "Username", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)


            ' BorderSet is called here with corner coordinates (rows 4–7, columns 1–48) rather
            ' than span counts, and all four flags are set to box the whole header.
            Call modComSpread.BorderSet(sprObj.ActiveSheet, 4, 1, 7, 48, Nothing, True, True, True, True)

            ' Horizontal rules are drawn on rows 5, 6 and 7. Rows 5 and 7 run across columns 1–48.
            ' Row 6 starts at column 13, so no rule separates the top and bottom halves of 구/분 and
            ' 시/간 in columns 7–9.
            Dim arrRow As Integer() = {5, 6, 7}
            Dim intRow As Integer
            Dim intCol As Integer

            For intRow = LBound(arrRow) To UBound(arrRow)
                ' In this loop intCol holds a row number taken from arrRow, and only the second
                ' flag is set.
                intCol = arrRow(intRow)
                If intCol = 6 Then
                    Call modComSpread.BorderSet(sprObj.ActiveSheet, intCol, 13, intCol, 48, Nothing, False, True, False, False)
                Else
                    Call modComSpread.BorderSet(sprObj.ActiveSheet, intCol, 1, intCol, 48, Nothing, False, True, False, False)
                End If
            Next
            ' Vertical dividers run from row 4 to row 7 with only the first flag set, one for each
            ' column listed. Each entry is the first column of a header cell: for example 16 is
            ' where 종류 begins and 20 is Water. Column 1 is absent because the outer box already
            ' covers it. If a span above changes, this list must change with it, or a divider will
            ' cross a merged cell or a boundary will be left without one.
            Dim arrCol As Integer() = {7, 8, 10, 13, 14, 15, 16, 20, 21, 25, 26, 27, 31, 32, 33, 34, 35, 36, 37, 38, 39, 40, 41, 46}
            For intCol = LBound(arrCol) To UBound(arrCol)
                ' In this loop intRow holds a column number taken from arrCol.
                intRow = arrCol(intCol)
                Call modComSpread.BorderSet(sprObj.ActiveSheet, 4, intRow, 7, intRow, Nothing, True, False, False, False)
            Next

        ElseIf (BaseListData.병동.Diet종류추가 = False And BaseListData.병동.Dietcc추가 = True) Then

            ' Layout for Dietcc추가 only. Diet narrows to columns 14–16 as g, dietcc and kcal, so
            ' Water moves to 17, Etc to 18–23, Fluid to 24–29 and Total to 30–31. Intake becomes
            ' 19 columns (13–31).
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 1, 4, 6, "일자", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 7, 2, 1, "구", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 7, 2, 1, "분", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 8, 2, 2, "시", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 8, 2, 2, "간", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 10, 4, 3, "작성자", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' The check 11 + 6 + 2 = 19 holds: Oral / L-tube is 13–23, Fluid 24–29 and Total
            ' 30–31.
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 13, 1, 19, "Intake", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 13, 1, 11, "Oral / L-tube", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 13, 2, 1, "O/L", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 14, 1, 3, "Diet", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 14, 1, 1, "g", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 15, 1, 1, "dietcc", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 16, 1, 1, "kcal", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 17, 1, 1, "Water", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 17, 1, 1, "cc", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 18, 1, 6, "Etc", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 18, 1, 4, "내용", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 22, 1, 1, "cc", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 23, 1, 1, "kcal", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 24, 2, 6, "Fluid", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 24, 1, 4, "종류", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 28, 1, 1, "cc", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 29, 1, 1, "kcal", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 30, 2, 2, "Total", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 30, 1, 1, "cc", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 31, 1, 1, "kcal", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' Output starts three columns earlier here and is 14 columns wide (32–45). Stool,
            ' Vomit, Etc. and Total each take two columns and 비고 is narrowed to 42–45, so Username
            ' still starts at 46.
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 32, 1, 14, "Output", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 32, 2, 2, "Urine", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 32, 1, 1, "횟수", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 33, 1, 1, "cc", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 34, 3, 2, "Stool", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 36, 3, 2, "Vomit", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 38, 3, 2, "Etc.", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 40, 3, 2, "Total", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 42, 3, 4, "비고", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 46, 4, 3, "Username", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

            ' The outer box, the horizontal rules and the row-6 exception at column 13 are the
            ' same as in the first layout; only the divider columns differ.
            Call modComSpread.BorderSet(sprObj.ActiveSheet, 4, 1, 7, 48, Nothing, True, True, True, True)

            Dim arrRow As Integer() = {5, 6, 7}
            Dim intRow As Integer
            Dim intCol As Integer

            For intRow = LBound(arrRow) To UBound(arrRow)
                intCol = arrRow(intRow)
                If intCol = 6 Then
                    Call modComSpread.BorderSet(sprObj.ActiveSheet, intCol, 13, intCol, 48, Nothing, False, True, False, False)
                Else
                    Call modComSpread.BorderSet(sprObj.ActiveSheet, intCol, 1, intCol, 48, Nothing, False, True, False, False)
                End If
            Next
            ' The divider list follows this layout's span starts. 17 is Water and 18 is Etc, and
            ' 34, 36, 38 and 40 begin the two-column Stool, Vomit, Etc. and Total cells, with 42
            ' beginning 비고.
            Dim arrCol As Integer() = {7, 8, 10, 13, 14, 15, 16, 17, 18, 22, 23, 24, 28, 29, 30, 31, 32, 33, 34, 36, 38, 40, 42, 46}
            For intCol = LBound(arrCol) To UBound(arrCol)
                intRow = arrCol(intCol)
                Call modComSpread.BorderSet(sprObj.ActiveSheet, 4, intRow, 7, intRow, Nothing, True, False, False, False)
            Next
        ElseIf (BaseListData.병동.Diet종류추가 = True And BaseListData.병동.Dietcc추가 = True) Then

            ' Layout for both flags set. Diet spans columns 14–19 as g (14), dietcc (15), kcal
            ' (16) and 종류 (17–19). From column 20 on, every span matches the Diet종류추가-only layout,
            ' including Intake at 22 columns and Output at 35–45.
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 1, 4, 6, "일자", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 7, 2, 1, "구", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 7, 2, 1, "분", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 8, 2, 2, "시", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 8, 2, 2, "간", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 10, 4, 3, "작성자", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 13, 1, 22, "Intake", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 13, 1, 14, "Oral / L-tube", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 13, 2, 1, "O/L", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 14, 1, 6, "Diet", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 14, 1, 1, "g", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 15, 1, 1, "dietcc", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 16, 1, 1, "kcal", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 17, 1, 3, "종류", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 20, 1, 1, "Water", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 20, 1, 1, "cc", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 21, 1, 6, "Etc", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 21, 1, 4, "내용", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 25, 1, 1, "cc", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 26, 1, 1, "kcal", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 27, 2, 6, "Fluid", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 27, 1, 4, "종류", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 31, 1, 1, "cc", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 32, 1, 1, "kcal", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 33, 2, 2, "Total", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 33, 1, 1, "cc", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 34, 1, 1, "kcal", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 35, 1, 11, "Output", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 35, 2, 2, "Urine", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 35, 1, 1, "횟수", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 36, 1, 1, "cc", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 37, 3, 1, "Stool", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 38, 3, 1, "Vomit", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 39, 3, 1, "Etc.", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 40, 3, 1, "Total", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 41, 3, 5, "비고", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 46, 4, 3, "Username", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

            ' Same outer box and horizontal rules as the other layouts.
            Call modComSpread.BorderSet(sprObj.ActiveSheet, 4, 1, 7, 48, Nothing, True, True, True, True)

            Dim arrRow As Integer() = {5, 6, 7}
            Dim intRow As Integer
            Dim intCol As Integer

            For intRow = LBound(arrRow) To UBound(arrRow)
                intCol = arrRow(intRow)
                If intCol = 6 Then
                    Call modComSpread.BorderSet(sprObj.ActiveSheet, intCol, 13, intCol, 48, Nothing, False, True, False, False)
                Else
                    Call modComSpread.BorderSet(sprObj.ActiveSheet, intCol, 1, intCol, 48, Nothing, False, True, False, False)
                End If
            Next
            ' This list has one more entry than in the 종류-only layout because 17 now begins the
            ' narrower 종류 cell after the added dietcc column.
            Dim arrCol As Integer() = {7, 8, 10, 13, 14, 15, 16, 17, 20, 21, 25, 26, 27, 31, 32, 33, 34, 35, 36, 37, 38, 39, 40, 41, 46}
            For intCol = LBound(arrCol) To UBound(arrCol)
                intRow = arrCol(intCol)
                Call modComSpread.BorderSet(sprObj.ActiveSheet, 4, intRow, 7, intRow, Nothing, True, False, False, False)
            Next
        ElseIf (BaseListData.병동.Diet종류추가 = False And BaseListData.병동.Dietcc추가 = False) Then
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 1, 4, 6, "일자", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 7, 2, 1, "구", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 7, 2, 1, "분", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 8, 2, 2, "시", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 8, 2, 2, "간", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 10, 4, 3, "작성자", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 13, 1, 18, "Intake", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' Oral / L-tube is O/L (13) + Diet (14–15) + Water (16) + Etc (17–22) = 10 columns.
            ' Unlike the other layouts, the row-6 group cells are written before their row-7 unit
            ' cells.
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 13, 1, 10, "Oral / L-tube", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 13, 2, 1, "O/L", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 14, 1, 2, "Diet", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 16, 1, 1, "Water", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 17, 1, 6, "Etc", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 14, 1, 1, "g", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 15, 1, 1, "kcal", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 16, 1, 1, "cc", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 17, 1, 4, "내용", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 21, 1, 1, "cc", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 22, 1, 1, "kcal", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 23, 2, 6, "Fluid", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 23, 1, 4, "종류", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 27, 1, 1, "cc", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 28, 1, 1, "kcal", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 29, 2, 2, "Total", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 29, 1, 1, "cc", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 30, 1, 1, "kcal", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' Output widens to 15 columns (31–45). Urine is at 31–32, Stool, Vomit, Etc. and Total
            ' are each two columns from 33 to 40, and 비고 is at 41–45.
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 31, 1, 15, "Output", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 31, 2, 2, "Urine", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 31, 1, 1, "횟수", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 32, 1, 1, "cc", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 33, 3, 2, "Stool", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 35, 3, 2, "Vomit", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 37, 3, 2, "Etc.", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 39, 3, 2, "Total", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 5, 41, 3, 5, "비고", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 46, 4, 3, "Username", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

            ' The border steps repeat the other layouts. Only the divider list below reflects this
            ' layout's column positions.
            Call modComSpread.BorderSet(sprObj.ActiveSheet, 4, 1, 7, 48, Nothing, True, True, True, True)

            Dim arrRow As Integer() = {5, 6, 7}
            Dim intRow As Integer
            Dim intCol As Integer

            For intRow = LBound(arrRow) To UBound(arrRow)
                intCol = arrRow(intRow)
                If intCol = 6 Then
                    Call modComSpread.BorderSet(sprObj.ActiveSheet, intCol, 13, intCol, 48, Nothing, False, True, False, False)
                Else
                    Call modComSpread.BorderSet(sprObj.ActiveSheet, intCol, 1, intCol, 48, Nothing, False, True, False, False)
                End If
            Next
            ' The entries follow this layout's span starts, for example 16 for Water, 17 for Etc,
            ' 23 for Fluid and 29 for Total. The odd steps 33–39 mark the two-column Output cells
            ' and 41 marks 비고.
            Dim arrCol As Integer() = {7, 8, 10, 13, 14, 15, 16, 17, 21, 22, 23, 27, 28, 29, 30, 31, 32, 33, 35, 37, 39, 41, 46}
            For intCol = LBound(arrCol) To UBound(arrCol)
                intRow = arrCol(intCol)
                Call modComSpread.BorderSet(sprObj.ActiveSheet, 4, intRow, 7, intRow, Nothing, True, False, False, False)
            Next

        End If


        ' This only drops the local reference; the sheet and everything drawn on it stay on the
        ' control.
        sh = Nothing

        ' Layout is resumed only when the control still exists and has not been disposed. If any
        ' call above throws, this point is not reached and the control stays suspended.
        If sprObj IsNot Nothing AndAlso sprObj.IsDisposed = False Then
            sprObj.ResumeLayout()
        End If

    End Sub

End Class
