' Lays out nursing flow-sheet records on a FarPoint Spread sheet, three daily records side by side
' in each 55-row block. One call draws one record: a call whose index Mod 3 is 0 appends a new
' block, and the next two indexes fill the second and third 12-column slots of that same block.
' Each call writes the fixed row labels in columns 1-12 and the shift headers. It then copies the
' record's values into its own slot, adds nurse names and signature images looked up through
' SignLoad_member, and draws borders over the whole block. A page break goes before every block
' except the first, so each printed page holds three records.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports pelnodexModComSpread

Partial Public Class clsSprDisp

    ''' <summary>
    ''' Draws the record ontprR into slot index Mod 3 of the current block. The four numbers passed
    ''' to AddSpanSet after the sheet are used here as row, column, row span and column span. So the
    ''' date cell in slot 0, placed at column 13 with span 12, covers columns 13-24. Callers must
    ''' pass indexes in order, starting from a multiple of 3. Indexes 1 and 2 reuse the block from
    ''' the last 55 rows, so that block must already exist. The record's arrays are read from index
    ''' 1 up: four vital-sign readings, three shifts and four emergency-order lines.
    ''' </summary>
    Private Sub ntprFormDisplay_sub(ByVal sprObj As FpSpread, ontprR As emrNtprRecord, ByVal index As Integer)
        Dim i As Integer
        ' Holds the column offset of this record's slot (0, 12 or 24), not a row. In the border
        ' loop near the end it is reused as the first column of each horizontal rule.
        Dim middle_row As Integer
        Dim temp_row As Integer
        ' Counts the three meal rows, starting at 0 on every call, so Tube(pi) and TubeFeeding(pi)
        ' are read at indexes 1 to 3.
        Dim pi As Integer

        ' Stops the control from laying out again on every one of the many span, image and border
        ' calls below. The matching ResumeLayout is at the end.
        sprObj.SuspendLayout()

        With sprObj.ActiveSheet
            ' Chooses the block's first row and the slot offset. Index 0, 3, 6 and so on start a
            ' new block, while remainders 1 and 2 go to the second and third slots of the last
            ' block. For example, index 4 gives remainder 1, so temp_row = RowCount - 55 and the
            ' offset is 12, which puts its date at columns 25-36.
            Select Case index Mod 3
                Case 0
                    temp_row = .RowCount
                    ' The block uses rows temp_row to temp_row+53 for content. The 55th row gets
                    ' no content and no border, so it stays a blank gap before the next block.
                    .RowCount += 55
                    .Rows(temp_row, temp_row + 50).Height = 23
                    ' The three nurse-signature rows are twice as tall as the others so the
                    ' signature images fit.
                    .Rows(temp_row + 51, temp_row + 53).Height = 46
                    middle_row = 0
                Case 1
                    ' Goes back to the start of the block added by the last remainder-0 call. No
                    ' rows are added here.
                    temp_row = .RowCount - 55
                    middle_row = 12
                Case 2
                    temp_row = .RowCount - 55
                    middle_row = 24
            End Select

            ' Writes the row labels in columns 1-12. Every call writes the same text, so the
            ' second and third records of a block simply rewrite these cells.
            AddSpanSet(sprObj.ActiveSheet, temp_row, 1, 1, 12, "년  월  일", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 1, 1, 1, 12, "입 원 일 수", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            ' The V.S label covers rows +2 to +7 in columns 1-2. The vital-sign labels beside it
            ' start at column 3, and the high/low sub-labels start at column 10.
            AddSpanSet(sprObj.ActiveSheet, temp_row + 2, 1, 6, 2, "V.S", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 2, 3, 2, 7, "B.P(혈압)", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 2, 10, 1, 3, "고", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 3, 10, 1, 3, "저", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 4, 3, 1, 10, "P(맥박)", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)

            AddSpanSet(sprObj.ActiveSheet, temp_row + 5, 3, 1, 10, "R(호흡)", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 6, 3, 1, 10, "T(체온)", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 7, 3, 1, 10, "측정시간", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 8, 1, 2, 9, "Glucose(BST)", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 8, 10, 1, 3, "시간", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 9, 10, 1, 3, "수치", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 10, 1, 3, 9, "Insulin(인슐린)", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 10, 10, 1, 3, "시간", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)

            AddSpanSet(sprObj.ActiveSheet, temp_row + 11, 10, 1, 3, "용량", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 12, 10, 1, 3, "명칭", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            ' The intake label spans rows +13 to +16 and the output label spans rows +19 to +22,
            ' with a two-row separator cell between them at +17 and +18. The vertical alignment
            ' pushes the two words toward that separator.
            AddSpanSet(sprObj.ActiveSheet, temp_row + 13, 1, 4, 2, "섭취", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Bottom)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 17, 1, 2, 2, "/", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 19, 1, 4, 2, "배설", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Top)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 13, 3, 1, 10, "Intake", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)

            ' Writes the D, E and N shift headers for all three slots at once, at columns
            ' 13/17/21, 25/29/33 and 37/41/45, four columns each. The shift values below use the
            ' same 4-column grid.
            For i = 0 To 2
                AddSpanSet(sprObj.ActiveSheet, temp_row + 13, 13 + i * 12, 1, 4, "D", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, temp_row + 13, 17 + i * 12, 1, 4, "E", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, temp_row + 13, 21 + i * 12, 1, 4, "N", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            Next
            AddSpanSet(sprObj.ActiveSheet, temp_row + 14, 3, 1, 10, "Oral", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 15, 3, 1, 10, "Parenteral", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 16, 3, 1, 10, "총섭취량", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 17, 3, 1, 10, "Output", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)

            For i = 0 To 2
                AddSpanSet(sprObj.ActiveSheet, temp_row + 17, 13 + i * 12, 1, 4, "D", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, temp_row + 17, 17 + i * 12, 1, 4, "E", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, temp_row + 17, 21 + i * 12, 1, 4, "N", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            Next
            AddSpanSet(sprObj.ActiveSheet, temp_row + 18, 3, 1, 10, "Urine", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 19, 3, 2, 7, "Stool", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 19, 10, 1, 3, "용량", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 20, 10, 1, 3, "횟수", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 21, 3, 1, 10, "Drainage", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)

            AddSpanSet(sprObj.ActiveSheet, temp_row + 22, 3, 1, 10, "총배설량", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            ' Fluid (rows +23 to +25) and the mixed label (rows +26 to +28) each cover three rows,
            ' matching the three Fluid and three Mixed values written later.
            AddSpanSet(sprObj.ActiveSheet, temp_row + 23, 1, 3, 12, "Fluid", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 26, 1, 3, 12, "(Side, Mixed)", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 29, 1, 1, 12, "", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)

            ' Each slot's meal header splits its 12 columns into three 4-column cells, one each
            ' for diet, amount and note.
            For i = 0 To 2
                AddSpanSet(sprObj.ActiveSheet, temp_row + 29, 13 + i * 12, 1, 4, "Diet", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, temp_row + 29, 17 + i * 12, 1, 4, "용량", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, temp_row + 29, 21 + i * 12, 1, 4, "비고", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            Next
            AddSpanSet(sprObj.ActiveSheet, temp_row + 30, 1, 3, 2, "식사", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 30, 3, 1, 10, "아침", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 31, 3, 1, 10, "점심", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 32, 3, 1, 10, "저녁", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            ' This label covers rows +33 to +39 in columns 1-2, beside the CPR, oxygen and
            ' ventilation sub-rows.
            AddSpanSet(sprObj.ActiveSheet, temp_row + 33, 1, 7, 2, "호흡", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 33, 3, 2, 10, "CPR(CM)시간", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            ' Start/End and Keep/Out headers split each slot into two 6-column halves, for example
            ' columns 13-18 and 19-24 in the first slot.
            For i = 0 To 2
                AddSpanSet(sprObj.ActiveSheet, temp_row + 33, 13 + i * 12, 1, 6, "Start", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, temp_row + 33, 19 + i * 12, 1, 6, "End", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            Next
            AddSpanSet(sprObj.ActiveSheet, temp_row + 35, 3, 2, 5, "Oxygen", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            For i = 0 To 2
                AddSpanSet(sprObj.ActiveSheet, temp_row + 35, 13 + i * 12, 1, 6, "Start", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, temp_row + 35, 19 + i * 12, 1, 6, "End", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            Next
            AddSpanSet(sprObj.ActiveSheet, temp_row + 37, 3, 1, 5, "inhalation", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Top)
            ' The oxygen-amount labels sit in columns 8-12, between the Oxygen label in columns
            ' 3-7 and the data. The row +37 total label lines up with the 12-wide Oxygen value.
            AddSpanSet(sprObj.ActiveSheet, temp_row + 35, 8, 1, 5, "산소량", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 36, 8, 1, 5, "(I/min)", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 37, 8, 1, 5, "총량", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 38, 3, 2, 10, "Artifical ventilation", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            For i = 0 To 2
                AddSpanSet(sprObj.ActiveSheet, temp_row + 38, 13 + i * 12, 1, 6, "Keep", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, temp_row + 38, 19 + i * 12, 1, 6, "Out", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            Next

            AddSpanSet(sprObj.ActiveSheet, temp_row + 40, 1, 3, 7, "EKG Monitoriong", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 40, 8, 2, 5, "", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)

            For i = 0 To 2
                AddSpanSet(sprObj.ActiveSheet, temp_row + 40, 13 + i * 12, 1, 6, "Keep", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, temp_row + 40, 19 + i * 12, 1, 6, "Out", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            Next

            AddSpanSet(sprObj.ActiveSheet, temp_row + 42, 8, 1, 5, "SPO2", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 43, 1, 1, 12, "T-intuvation", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 44, 1, 1, 12, "L-intuvation", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 45, 1, 1, 12, "C-intuvation", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 46, 1, 1, 12, "Foley", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 47, 1, 4, 12, "Emergency Order", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            ' Rows +51 to +53 pair with the D, E and N labels in column 3. These are the rows
            ' where the three NurseSign entries are drawn.
            AddSpanSet(sprObj.ActiveSheet, temp_row + 51, 1, 2, 2, "간호사", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 53, 1, 1, 2, "서명", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 51, 3, 1, 10, "D", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 52, 3, 1, 10, "E", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 53, 3, 1, 10, "N", , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)

            ' Record data starts here. Every column is the slot offset plus a fixed position, so
            ' the same code fills any of the three slots. The date and the ibTerm value each span
            ' the slot's full 12 columns. The date goes through vbFormat with a 0000-00-00 mask.
            AddSpanSet(sprObj.ActiveSheet, temp_row, middle_row + 13, 1, 12, vbFormat(ontprR.Ymd, "0000-00-00"), , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 1, middle_row + 13, 1, 12, ontprR.ibTerm, , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)

            ' Four readings per row, 3 columns each, at middle_row + 10 + i*3. In slot 0 these are
            ' columns 13, 16, 19 and 22, so reading 4 ends at column 24, the slot's last column.
            For i = 1 To 4
                AddSpanSet(sprObj.ActiveSheet, temp_row + 2, middle_row + 10 + i * 3, 1, 3, ontprR.bpHigh(i), , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, temp_row + 3, middle_row + 10 + i * 3, 1, 3, ontprR.bpLow(i), , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, temp_row + 4, middle_row + 10 + i * 3, 1, 3, ontprR.Pulse(i), , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, temp_row + 5, middle_row + 10 + i * 3, 1, 3, ontprR.Respire(i), , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, temp_row + 6, middle_row + 10 + i * 3, 1, 3, ontprR.Temperature(i), , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                ' Measurement, glucose and insulin times go through vbFormat with a 00:00 mask.
                ' The other values are written as they are stored.
                AddSpanSet(sprObj.ActiveSheet, temp_row + 7, middle_row + 10 + i * 3, 1, 3, vbFormat(ontprR.vsTime(i), "00:00"), , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)

                AddSpanSet(sprObj.ActiveSheet, temp_row + 8, middle_row + 10 + i * 3, 1, 3, vbFormat(ontprR.GlucoseTime(i), "00:00"), , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, temp_row + 9, middle_row + 10 + i * 3, 1, 3, ontprR.Glucose(i), , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, temp_row + 10, middle_row + 10 + i * 3, 1, 3, vbFormat(ontprR.InsulinTime(i), "00:00"), , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                ' Insulin amount and name are left-aligned, unlike the centred readings around
                ' them, so longer text reads from the cell's start.
                AddSpanSet(sprObj.ActiveSheet, temp_row + 11, middle_row + 10 + i * 3, 1, 3, ontprR.Insulin(i), , FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, temp_row + 12, middle_row + 10 + i * 3, 1, 3, ontprR.nInsulin(i), , FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            Next
            ' One value per shift, 4 columns each, at middle_row + 9 + j*4. In slot 0 these are
            ' columns 13, 17 and 21, under the D/E/N headers of row +13.
            For j As Integer = 1 To 3
                AddSpanSet(sprObj.ActiveSheet, temp_row + 14, middle_row + 9 + j * 4, 1, 4, ontprR.Oral(j), , FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, temp_row + 15, middle_row + 9 + j * 4, 1, 4, ontprR.Parenteral(j), , FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            Next
            ' Only the first element of TotalIntake is shown, as one cell across the slot's whole
            ' width. TotalOutput below is handled the same way.
            AddSpanSet(sprObj.ActiveSheet, temp_row + 16, middle_row + 13, 1, 12, ontprR.TotalIntake(1), , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)

            For j As Integer = 1 To 3
                AddSpanSet(sprObj.ActiveSheet, temp_row + 18, middle_row + 9 + j * 4, 1, 4, ontprR.Urine(j), , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, temp_row + 19, middle_row + 9 + j * 4, 1, 4, ontprR.Stool(j), , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, temp_row + 20, middle_row + 9 + j * 4, 1, 4, ontprR.StoolTimes(j), , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, temp_row + 21, middle_row + 9 + j * 4, 1, 4, ontprR.Drainage(j), , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            Next
            AddSpanSet(sprObj.ActiveSheet, temp_row + 22, middle_row + 13, 1, 12, ontprR.TotalOutput(1), , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            ' Fluid(j) fills rows +23 to +25 and Mixed(j) fills rows +26 to +28, one full-width
            ' line per element beside the three-row labels.
            For j As Integer = 1 To 3
                AddSpanSet(sprObj.ActiveSheet, temp_row + 22 + j, middle_row + 13, 1, 12, ontprR.Fluid(j), , FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, temp_row + 25 + j, middle_row + 13, 1, 12, ontprR.Mixed(j), , FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            Next

            ' The first element of Breakfirst, Lunch and Dinner fills rows +30 to +32 in turn. pi
            ' picks the matching Tube and TubeFeeding entries in the next two columns.
            For Each diet As String In {ontprR.Breakfirst(1), ontprR.Lunch(1), ontprR.Dinner(1)}
                pi += 1
                AddSpanSet(sprObj.ActiveSheet, temp_row + 29 + pi, middle_row + 13, 1, 4, diet, , FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, temp_row + 29 + pi, middle_row + 17, 1, 4, ontprR.Tube(pi), , FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, temp_row + 29 + pi, middle_row + 21, 1, 4, ontprR.TubeFeeding(pi), , FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            Next

            ' CPR, oxygen, ventilation and EKG values use the two 6-column halves, at offsets 13
            ' and 19, under their Start/End or Keep/Out headers.
            AddSpanSet(sprObj.ActiveSheet, temp_row + 34, middle_row + 13, 1, 6, ontprR.CPRStart, , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 34, middle_row + 19, 1, 6, ontprR.CPREnd, , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)

            AddSpanSet(sprObj.ActiveSheet, temp_row + 36, middle_row + 13, 1, 6, ontprR.OxygenKeep, , FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 36, middle_row + 19, 1, 6, ontprR.OxygenOut, , FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            ' The oxygen total and the SPO2 value below take the full 12 columns.
            AddSpanSet(sprObj.ActiveSheet, temp_row + 37, middle_row + 13, 1, 12, ontprR.Oxygen, , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)

            AddSpanSet(sprObj.ActiveSheet, temp_row + 39, middle_row + 13, 1, 6, ontprR.ArtificialKeep, , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 39, middle_row + 19, 1, 6, ontprR.ArtificialOut, , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)

            AddSpanSet(sprObj.ActiveSheet, temp_row + 41, middle_row + 13, 1, 6, ontprR.EKGStart, , FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 41, middle_row + 19, 1, 6, ontprR.EKGEnd, , FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 42, middle_row + 13, 1, 12, ontprR.EKGspo2, , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 43, middle_row + 13, 1, 12, ontprR.TIntubation, , FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)

            AddSpanSet(sprObj.ActiveSheet, temp_row + 44, middle_row + 13, 1, 12, ontprR.LIntubation1, , FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 45, middle_row + 13, 1, 12, ontprR.CIntubation1, , FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, temp_row + 46, middle_row + 13, 1, 12, ontprR.Foley1, , FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            ' Four emergency-order lines fill rows +47 to +50, the four rows covered by the
            ' Emergency Order label.
            For n As Integer = 1 To 4
                AddSpanSet(sprObj.ActiveSheet, temp_row + 46 + n, middle_row + 13, 1, 12, ontprR.EROrder(n), , FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            Next
            Dim nm As String
            Dim img As System.Drawing.Image
            ' For each shift j, puts the nurse name in columns 13-18 of row +50+j and the image in
            ' columns 20-23 of the slot.
            For j As Integer = 1 To 3
                ' An empty entry is skipped, so that shift's signature cells keep whatever they
                ' already hold.
                If ontprR.NurseSign(j) <> "" Then
                    ' Clears both outputs before each lookup so they start empty for every shift.
                    nm = ""
                    img = Nothing
                    ' The name and image are written only when the lookup reports success.
                    If SignLoad_member(ontprR.NurseSign(j), nm, img, DicUserSign) = True Then
                        AddSpanSet(sprObj.ActiveSheet, temp_row + 50 + j, middle_row + 13, 1, 6, nm, , FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                        ' Column middle_row + 20 leaves column 19 free between the name and the
                        ' image. The 4-column span ends at the slot's 24th column.
                        ImageSet(sprObj.ActiveSheet, temp_row + 50 + j, middle_row + 13 + 7, 1, 4, img)
                    End If
                End If
            Next

            ' Draws the outer box of the whole block, columns 1-48 and rows +0 to +53, whichever
            ' slot this call filled. Every call redraws borders for all three slots, including
            ' slots that have no record yet.
            BorderSet(sprObj.ActiveSheet, temp_row, 1, temp_row + 53, 48, , True, True, True, True)
            ' Each call here covers one column over all 54 rows, drawing a full-height vertical
            ' line. The columns are 3, 8, 10 and 13, where label spans begin, and 25 and 37, where
            ' the second and third slots begin.
            For Each col As Integer In {3, 3 + 5, 3 + 7, 3 + 10, 3 + 12 + 10, 3 + 12 + 12 + 10}
                BorderSet(sprObj.ActiveSheet, temp_row, col, temp_row + 53, col, , True, False, False, False)
            Next
            ' These columns are the 3-column boundaries of the four readings in each slot (13+3,
            ' 13+6, 13+9 and the same plus 12 and 24). They are drawn only through rows +2 to +12,
            ' the vital-sign, glucose and insulin rows.
            For Each col As Integer In {16, 19, 22, 28, 31, 34, 40, 43, 46}
                ' Columns 19, 31 and 43 are also the midpoints of each slot. They get extra
                ' segments where the rows use 6-column halves: CPR and oxygen (+33 to +36),
                ' ventilation and EKG (+38 to +41), and signatures (+51 to +53).
                If col = 19 OrElse col = 31 OrElse col = 43 Then
                    BorderSet(sprObj.ActiveSheet, temp_row + 33, col, temp_row + 36, col, , True, False, False, False)
                    BorderSet(sprObj.ActiveSheet, temp_row + 38, col, temp_row + 41, col, , True, False, False, False)
                    BorderSet(sprObj.ActiveSheet, temp_row + 51, col, temp_row + 53, col, , True, False, False, False)
                End If
                BorderSet(sprObj.ActiveSheet, temp_row + 2, col, temp_row + 12, col, , True, False, False, False)
            Next
            ' The 4-column shift boundaries inside each slot are drawn only through the rows that
            ' use the D/E/N grid: intake, output and meals.
            For Each col As Integer In {17, 21, 29, 33, 41, 45}
                BorderSet(sprObj.ActiveSheet, temp_row + 13, col, temp_row + 15, col, , True, False, False, False)
                BorderSet(sprObj.ActiveSheet, temp_row + 17, col, temp_row + 21, col, , True, False, False, False)
                BorderSet(sprObj.ActiveSheet, temp_row + 29, col, temp_row + 32, col, , True, False, False, False)
            Next
            ' Draws one horizontal rule per row, from a chosen start column out to column 48. The
            ' start column skips over any left-hand label that is merged across that row. For
            ' example, rows 3 to 6 start at column 3 because the V.S label covers columns 1-2
            ' there. Row 2 starts at column 10 because the blood-pressure label covers columns 3-9
            ' across rows 2 and 3. Rows inside the Fluid or Emergency Order labels start at 13.
            ' Any row not listed spans the full width.
            For i = 0 To 52
                middle_row = 1
                Select Case i
                    Case 3, 4, 5, 6, 13, 14, 15, 16, 17, 18, 20, 21, 22, 30, 31, 34, 37, 51, 52, 53
                        middle_row = 3
                    Case 36, 41
                        middle_row = 8
                    Case 2, 8, 10, 11, 19
                        middle_row = 10
                    Case 23, 24, 26, 27, 33, 35, 38, 40, 47, 48, 49
                        middle_row = 13
                    Case Else
                        middle_row = 1
                End Select
                BorderSet(sprObj.ActiveSheet, temp_row + i, middle_row, temp_row + i, 48, , False, False, False, True)
            Next
            ' Every block after the first starts a new printed page. The block at index 0 needs no
            ' break because it already starts the sheet.
            If index > 0 AndAlso index Mod 3 = 0 Then
                .SetRowPageBreak(temp_row, True)
            End If
        End With

        ' Restores layout, which was suspended at the top, so the sheet redraws once with all the
        ' cells added above.
        If sprObj IsNot Nothing AndAlso Not sprObj.IsDisposed Then
            sprObj.ResumeLayout()
        End If
    End Sub


End Class
