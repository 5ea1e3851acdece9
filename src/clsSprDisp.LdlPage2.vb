' Draws the second page of a printed clinical assessment form onto the active sheet of a FarPoint
' Spread control. It fills rows 55 to 104 with three sections: physical function and daily-living
' ability (D), bowel and bladder control (E), and disease and nutrition diagnoses (F). It ends
' with a forced page break at row 105. One private method reads coded answers from a single
' emrLtcDrgListRecord and turns each into a mark in a fixed grid. Single-choice answers mark only
' the box whose code matches, multi-select arrays mark each box whose element equals 1, and
' measured values are written as they are stored. Every row and column is hard-coded, so moving
' one block means shifting its spans, values and borders together.
Imports FarPoint.Win
Imports garviLin.clsSprDisp.emrLtcDrgListRecord
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Drawing.Printing
Imports pelnodexModCommon.clsCommFunc
Imports pelnodexModComSpread
Imports pelnodexModels.emrLtc
Imports pelnodexModels.emrCommon
Imports pelnodexModels.emrLtc_Disp
Imports pelnodexModels.pdsMaster
Imports pelnodexModels.Config

Partial Public Class clsSprDisp
#Region "양식 Form => Sheet내용 표시;"
    ''' <summary>
    ''' Builds the whole of page two in one pass over sprObj.ActiveSheet, reading only from oldlR
    ''' and never writing back to it. Each visible field is a span created with AddSpanCell(row,
    ''' column, rowCount, columnCount) and then given a value, alignment and font. The method holds
    ''' no state between calls, and the steps can run in any order except where a later border or
    ''' span overlaps an earlier one. Calling it twice on the same sheet adds the same spans again
    ''' over the same cells.
    ''' </summary>
    Private Sub ldlFormDisplayPage2(sprObj As FpSpread, oldlR As emrLtcDrgListRecord)
        ' X first counts the ten daily-living items from 1 to 10, and later serves as the row
        ' counter for the horizontal border loop. Reusing it is harmless because the first loop
        ' has finished before it is reassigned. i holds the sheet row of the current item, 61 to
        ' 70.
        Dim X, i As Integer
        ' X1 carries the glyph for one checkbox at a time: it is reset to the empty box before
        ' each test and switched to the filled box only when that option's code matches.
        Dim X1 As String
        ' HeadFont is the bold 9-point face used for question headings and for the √ marks in the
        ' daily-living grid, so a chosen answer stands out from the plain labels around it.
        Dim HeadFont As New Font("돋움", 9, FontStyle.Bold)
        ' BasicFont is used for option labels, empty and filled boxes, and stored values. Section
        ' titles create their own larger bold font inline instead.
        Dim BasicFont As New Font("돋움", 9, FontStyle.Regular)

        ' Rows and columns here are FarPoint's zero-based indexes. This page writes nothing into
        ' column 0 and uses columns 1 to 48 as its printable width. Most full-width headings span
        ' 48 columns starting at column 1 to match.
        With sprObj.ActiveSheet
            ' The section D title spans two rows (55 and 56) across all 48 columns. The border
            ' call below frames exactly that block, so changing the span size means changing both.
            .AddSpanCell(55, 1, 2, 48)
            .Cells(55, 1).Value = " D. 신 체 기 능"
            .Cells(55, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(55, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(55, 1).Font = New Font("돋움", 10, FontStyle.Bold)
            ' Frames the title block from (55,1) to (56,48). With all four flags set, this matches
            ' the section E and F title calls, which draw the same kind of frame.
            Call BorderSet(sprObj.ActiveSheet, 55, 1, 56, 48, Nothing, True, True, True, True)

            ' The caption in row 58 explains that the table below is marked with a check. Row 57
            ' is left blank as a gap under the section title.
            .AddSpanCell(58, 1, 1, 48)
            .Cells(58, 1).Value = "■ 일상생활수행능력(Activities of Daily Living, ADL) (해당칸에 '√' 표시)"
            .Cells(58, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(58, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(58, 1).Font = HeadFont

            ' Rows 59 and 60 are the two header rows of the daily-living table. They are set to
            ' height 30 so the two-level heading and the wrapped option names have room.
            .Rows(59).Height = 30
            .Rows(60).Height = 30
            ' The "item" heading covers rows 59 and 60 over columns 1 to 10. This is the same
            ' 10-column band that the item labels in rows 61 to 70 occupy.
            .AddSpanCell(59, 1, 2, 10)
            .Cells(59, 1).Value = "항 목"
            .Cells(59, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(59, 1).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(59, 1).Font = BasicFont

            ' The group heading in row 59 spans columns 11 to 40 (30 columns). That is exactly the
            ' six 5-column option bands in row 60 placed side by side.
            .AddSpanCell(59, 11, 1, 30)
            .Cells(59, 11).Value = "기 능 자 립 정 도"
            .Cells(59, 11).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(59, 11).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(59, 11).Font = BasicFont

            ' The six option headings start at columns 11, 16, 21, 26, 31 and 36, each 5 columns
            ' wide. The check loop below uses the same starts, so each √ lands under its heading.
            ' Column 11 takes code 0.
            .AddSpanCell(60, 11, 1, 5)
            .Cells(60, 11).Value = "완전자립"
            .Cells(60, 11).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(60, 11).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(60, 11).Font = BasicFont

            ' Second option band, columns 16 to 20, for code 1.
            .AddSpanCell(60, 16, 1, 5)
            .Cells(60, 16).Value = "감독필요"
            .Cells(60, 16).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(60, 16).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(60, 16).Font = BasicFont

            ' Third option band, columns 21 to 25, for code 2.
            .AddSpanCell(60, 21, 1, 5)
            .Cells(60, 21).Value = "약간의 도움"
            .Cells(60, 21).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(60, 21).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(60, 21).Font = BasicFont

            ' Fourth option band, columns 26 to 30, for code 3.
            .AddSpanCell(60, 26, 1, 5)
            .Cells(60, 26).Value = "상당한 도움"
            .Cells(60, 26).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(60, 26).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(60, 26).Font = BasicFont

            ' Fifth option band, columns 31 to 35, for code 4.
            .AddSpanCell(60, 31, 1, 5)
            .Cells(60, 31).Value = "전적인 도움"
            .Cells(60, 31).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(60, 31).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(60, 31).Font = BasicFont

            ' Last option band, columns 36 to 40. The loop ties it to code 8, not 5, so codes 5, 6
            ' and 7 have no column on this page.
            .AddSpanCell(60, 36, 1, 5)
            .Cells(60, 36).Value = "행위 발생안함"
            .Cells(60, 36).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(60, 36).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(60, 36).Font = BasicFont

            ' The ten item labels fill rows 61 to 70, in order. Item n sits in row 60 + n and is
            ' read from oldlR.D(n) by the loop below, so the label numbering and the array index
            ' must stay in step.
            .AddSpanCell(61, 1, 1, 10)
            .Cells(61, 1).Value = "  1. 옷벗고 입기"
            .Cells(61, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(61, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(61, 1).Font = BasicFont

            .AddSpanCell(62, 1, 1, 10)
            .Cells(62, 1).Value = "  2. 세수하기"
            .Cells(62, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(62, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(62, 1).Font = BasicFont

            .AddSpanCell(63, 1, 1, 10)
            .Cells(63, 1).Value = "  3. 양치질하기"
            .Cells(63, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(63, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(63, 1).Font = BasicFont

            .AddSpanCell(64, 1, 1, 10)
            .Cells(64, 1).Value = "  4. 목욕하기"
            .Cells(64, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(64, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(64, 1).Font = BasicFont

            .AddSpanCell(65, 1, 1, 10)
            .Cells(65, 1).Value = "  5. 식사하기"
            .Cells(65, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(65, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(65, 1).Font = BasicFont
            ' Items 5, 6, 8 and 10 are drawn in red. The colour is fixed here by the label and
            ' does not depend on any value in the record.
            .Cells(65, 1).ForeColor = Color.Red

            .AddSpanCell(66, 1, 1, 10)
            .Cells(66, 1).Value = "  6. 체위변경하기"
            .Cells(66, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(66, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(66, 1).Font = BasicFont
            .Cells(66, 1).ForeColor = Color.Red

            .AddSpanCell(67, 1, 1, 10)
            .Cells(67, 1).Value = "  7. 일어나 앉기"
            .Cells(67, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(67, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(67, 1).Font = BasicFont

            .AddSpanCell(68, 1, 1, 10)
            .Cells(68, 1).Value = "  8. 옮겨앉기"
            .Cells(68, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(68, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(68, 1).Font = BasicFont
            .Cells(68, 1).ForeColor = Color.Red

            .AddSpanCell(69, 1, 1, 10)
            .Cells(69, 1).Value = "  9. 방밖으로 나오기"
            .Cells(69, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(69, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(69, 1).Font = BasicFont

            .AddSpanCell(70, 1, 1, 10)
            .Cells(70, 1).Value = "  10. 화장실 사용하기"
            .Cells(70, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(70, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(70, 1).Font = BasicFont
            .Cells(70, 1).ForeColor = Color.Red

            ' X restarts at 0 and is increased at the top of each pass, so the first row, 61,
            ' reads D(1) and the last row, 70, reads D(10). This requires D to accept indexes 1
            ' through 10.
            X = 0
            For i = 61 To 70
                X = X + 1

                ' The span for every option band is added on each row whether or not it is marked.
                ' This keeps the grid uniform, so empty bands print as merged cells inside the
                ' borders.
                .AddSpanCell(i, 11, 1, 5)
                ' Only one test per band can pass, because D(X) is compared with a different
                ' constant in each. A row therefore gets at most one √. For example, D(5) = 2 puts
                ' the only mark in row 65, column 21. A value outside 0 to 4 and 8 leaves the row
                ' blank.
                If oldlR.D(X) = 0 Then
                    .Cells(i, 11).Value = "√"
                    .Cells(i, 11).VerticalAlignment = CellVerticalAlignment.Center
                    .Cells(i, 11).HorizontalAlignment = CellHorizontalAlignment.Center
                    .Cells(i, 11).Font = HeadFont
                End If

                .AddSpanCell(i, 16, 1, 5)
                ' Code 1 marks the second band, columns 16 to 20.
                If oldlR.D(X) = 1 Then
                    .Cells(i, 16).Value = "√"
                    .Cells(i, 16).VerticalAlignment = CellVerticalAlignment.Center
                    .Cells(i, 16).HorizontalAlignment = CellHorizontalAlignment.Center
                    .Cells(i, 16).Font = HeadFont
                End If

                .AddSpanCell(i, 21, 1, 5)
                ' Code 2 marks the third band, columns 21 to 25.
                If oldlR.D(X) = 2 Then
                    .Cells(i, 21).Value = "√"
                    .Cells(i, 21).VerticalAlignment = CellVerticalAlignment.Center
                    .Cells(i, 21).HorizontalAlignment = CellHorizontalAlignment.Center
                    .Cells(i, 21).Font = HeadFont
                End If

                .AddSpanCell(i, 26, 1, 5)
                ' Code 3 marks the fourth band, columns 26 to 30.
                If oldlR.D(X) = 3 Then
                    .Cells(i, 26).Value = "√"
                    .Cells(i, 26).VerticalAlignment = CellVerticalAlignment.Center
                    .Cells(i, 26).HorizontalAlignment = CellHorizontalAlignment.Center
                    .Cells(i, 26).Font = HeadFont
                End If

                .AddSpanCell(i, 31, 1, 5)
                ' Code 4 marks the fifth band, columns 31 to 35.
                If oldlR.D(X) = 4 Then
                    .Cells(i, 31).Value = "√"
                    .Cells(i, 31).VerticalAlignment = CellVerticalAlignment.Center
                    .Cells(i, 31).HorizontalAlignment = CellHorizontalAlignment.Center
                    .Cells(i, 31).Font = HeadFont
                End If

                .AddSpanCell(i, 36, 1, 5)
                ' Code 8 marks the last band, columns 36 to 40. This is the one option whose code
                ' does not equal its position number minus one.
                If oldlR.D(X) = 8 Then
                    .Cells(i, 36).Value = "√"
                    .Cells(i, 36).VerticalAlignment = CellVerticalAlignment.Center
                    .Cells(i, 36).HorizontalAlignment = CellHorizontalAlignment.Center
                    .Cells(i, 36).Font = HeadFont
                End If
            Next


            'Vertical Line
            Call BorderSet(sprObj.ActiveSheet, 59, 1, 70, 40, Nothing, True, True, True, True)
            ' After the frame around the whole table, rows 59 to 70 and columns 1 to 40, this call
            ' changes only the third flag on columns 1 to 10. In this pattern that flag draws the
            ' divider between the item labels and the option bands.
            Call BorderSet(sprObj.ActiveSheet, 59, 1, 70, 10, Nothing, False, False, True, False)
            ' Within row 59 alone, columns 11 to 40 get the last flag set. This separates the
            ' group heading from the six option names in row 60 without crossing the "item" cell.
            Call BorderSet(sprObj.ActiveSheet, 59, 11, 59, 40, Nothing, False, False, False, True)

            ' These are the last columns of the first five option bands (11–15, 16–20, 21–25,
            ' 26–30, 31–35). Each gets a divider line from row 60 down to 70. The sixth band needs
            ' no entry because its right edge, column 40, is the table frame.
            Dim iCol() As Integer = {15, 20, 25, 30, 35}
            Dim iColVal As Integer

            ' Five passes, indexes 0 to 4, one divider per iCol entry. Adding or removing an
            ' option band means changing both the array and this upper bound.
            For iColVal = 0 To 4
                Call BorderSet(sprObj.ActiveSheet, 60, iCol(iColVal), 70, iCol(iColVal), Nothing, False, False, True, False)
            Next iColVal

            'Horizont Line [상위통합]
            For X = 60 To 70
                ' For every row from 60 to 70, the last flag is set across columns 1 to 40, which
                ' puts a line under each table row. Because X is reused here, it no longer holds
                ' the daily-living index after this loop.
                Call BorderSet(sprObj.ActiveSheet, X, 1, X, 40, Nothing, False, False, False, True)
            Next X

            ' Item 11 stands outside the grid. Its heading spans columns 1 to 9, so the first
            ' checkbox can sit alone in column 10.
            .AddSpanCell(71, 1, 1, 9)
            .Cells(71, 1).Value = "11. 와상상태 여부"
            .Cells(71, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(71, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(71, 1).Font = HeadFont

            ' Yes/no items reuse one pattern. X1 starts as the empty box and becomes the filled
            ' box only for the code this box represents. Here D11 = 0 fills the "no" box.
            X1 = "□"
            If oldlR.D11 = 0 Then X1 = "▣"

            .AddSpanCell(71, 10, 1, 1)
            .Cells(71, 10).Value = X1
            .Cells(71, 10).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(71, 10).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(71, 10).Font = BasicFont

            .AddSpanCell(71, 11, 1, 5)
            .Cells(71, 11).Value = "0. 아니오"
            .Cells(71, 11).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(71, 11).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(71, 11).Font = BasicFont

            ' X1 must be reset before the second test, or a "no" answer would leave the filled
            ' glyph in place and also mark the "yes" box. With D11 = 1 only the second box fills.
            ' With any other value both boxes stay empty.
            X1 = "□"
            If oldlR.D11 = 1 Then X1 = "▣"

            .AddSpanCell(71, 16, 1, 1)
            .Cells(71, 16).Value = X1
            .Cells(71, 16).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(71, 16).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(71, 16).Font = BasicFont

            .AddSpanCell(71, 17, 1, 3)
            .Cells(71, 17).Value = "1. 예"
            .Cells(71, 17).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(71, 17).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(71, 17).Font = BasicFont

            ' Item 12 has a full-width heading in row 72, followed by three sub-questions in rows
            ' 73 to 75. Each sub-question repeats the yes/no layout: its text in columns 2 to 27,
            ' the "no" box at 29 and the "yes" box at 35.
            .AddSpanCell(72, 1, 1, 48)
            .Cells(72, 1).Value = "12. 일상생활수행능력의 재활 가능성 여부"
            .Cells(72, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(72, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(72, 1).Font = HeadFont


            ' The sub-question text starts at column 2, one column in from the heading, which
            ' gives the indent. It spans 26 columns, ending at column 27, so column 28 stays blank
            ' before the first box.
            .AddSpanCell(73, 2, 1, 26)
            .Cells(73, 2).Value = "a. 환자나 직원들이 환자의 일상생활수행능력이 더 향상될 수 있다고 생각함"
            .Cells(73, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(73, 2).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(73, 2).Font = BasicFont

            X1 = "□"
            ' D12_a uses the same encoding as D11: 0 fills the "no" box at column 29, 1 fills the
            ' "yes" box at column 35. The label spans (30–34 and 36–38) sit just right of their
            ' boxes.
            If oldlR.D12_a = 0 Then X1 = "▣"

            .AddSpanCell(73, 29, 1, 1)
            .Cells(73, 29).Value = X1
            .Cells(73, 29).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(73, 29).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(73, 29).Font = BasicFont

            .AddSpanCell(73, 30, 1, 5)
            .Cells(73, 30).Value = "0. 아니오"
            .Cells(73, 30).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(73, 30).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(73, 30).Font = BasicFont

            X1 = "□"
            If oldlR.D12_a = 1 Then X1 = "▣"

            .AddSpanCell(73, 35, 1, 1)
            .Cells(73, 35).Value = X1
            .Cells(73, 35).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(73, 35).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(73, 35).Font = BasicFont

            .AddSpanCell(73, 36, 1, 3)
            .Cells(73, 36).Value = "1. 예"
            .Cells(73, 36).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(73, 36).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(73, 36).Font = BasicFont


            ' Sub-question b in row 74 is driven by D12_b and uses exactly the same columns as a.
            .AddSpanCell(74, 2, 1, 26)
            .Cells(74, 2).Value = "b. 속도는 느리지만 일상생활을 수행할 수 있음"
            .Cells(74, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(74, 2).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(74, 2).Font = BasicFont

            X1 = "□"
            If oldlR.D12_b = 0 Then X1 = "▣"

            .AddSpanCell(74, 29, 1, 1)
            .Cells(74, 29).Value = X1
            .Cells(74, 29).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(74, 29).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(74, 29).Font = BasicFont

            .AddSpanCell(74, 30, 1, 5)
            .Cells(74, 30).Value = "0. 아니오"
            .Cells(74, 30).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(74, 30).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(74, 30).Font = BasicFont

            X1 = "□"
            If oldlR.D12_b = 1 Then X1 = "▣"

            .AddSpanCell(74, 35, 1, 1)
            .Cells(74, 35).Value = X1
            .Cells(74, 35).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(74, 35).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(74, 35).Font = BasicFont

            .AddSpanCell(74, 36, 1, 3)
            .Cells(74, 36).Value = "1. 예"
            .Cells(74, 36).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(74, 36).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(74, 36).Font = BasicFont


            ' Sub-question c in row 75 is driven by D12_c. Row 76 stays empty as the gap before
            ' section E.
            .AddSpanCell(75, 2, 1, 26)
            .Cells(75, 2).Value = "c. 오전과 오후의 일상생활수행능력의 정도가 달라짐"
            .Cells(75, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(75, 2).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(75, 2).Font = BasicFont

            X1 = "□"
            If oldlR.D12_c = 0 Then X1 = "▣"

            .AddSpanCell(75, 29, 1, 1)
            .Cells(75, 29).Value = X1
            .Cells(75, 29).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(75, 29).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(75, 29).Font = BasicFont

            .AddSpanCell(75, 30, 1, 5)
            .Cells(75, 30).Value = "0. 아니오"
            .Cells(75, 30).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(75, 30).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(75, 30).Font = BasicFont

            X1 = "□"
            If oldlR.D12_c = 1 Then X1 = "▣"

            .AddSpanCell(75, 35, 1, 1)
            .Cells(75, 35).Value = X1
            .Cells(75, 35).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(75, 35).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(75, 35).Font = BasicFont

            .AddSpanCell(75, 36, 1, 3)
            .Cells(75, 36).Value = "1. 예"
            .Cells(75, 36).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(75, 36).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(75, 36).Font = BasicFont

            ' The section E title occupies rows 77 and 78 like the section D title, but it is
            ' drawn at 11 points where section D uses 10.
            .AddSpanCell(77, 1, 2, 48)
            .Cells(77, 1).Value = " E. 배 설 기 능"
            .Cells(77, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(77, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(77, 1).Font = New Font("돋움", 11, FontStyle.Bold)
            ' Frames the two-row title block from (77,1) to (78,48), matching the frame drawn for
            ' section D.
            Call BorderSet(sprObj.ActiveSheet, 77, 1, 78, 48, Nothing, True, True, True, True)

            ' Bowel control in row 80 is a four-choice question. Its heading spans columns 1 to 8
            ' and column 9 is a gap. Boxes sit at columns 10, 18, 26 and 34, each followed by a
            ' 7-column label, so each choice occupies an 8-column stride.
            .AddSpanCell(80, 1, 1, 8)
            .Cells(80, 1).Value = "1. 대변조절 상태*"
            .Cells(80, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(80, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(80, 1).Font = HeadFont

            X1 = "□"
            ' E1 codes 0 to 3 map to the boxes at 10, 18, 26 and 34 in that order. For example, E1
            ' = 2 fills only the box at column 26, beside the third label. A code above 3 leaves
            ' all four empty.
            If oldlR.E1 = 0 Then X1 = "▣"

            .AddSpanCell(80, 10, 1, 1)
            .Cells(80, 10).Value = X1
            .Cells(80, 10).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(80, 10).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(80, 10).Font = BasicFont

            .AddSpanCell(80, 11, 1, 7)
            .Cells(80, 11).Value = "0. 조절할 수 있음"
            .Cells(80, 11).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(80, 11).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(80, 11).Font = BasicFont

            X1 = "□"
            If oldlR.E1 = 1 Then X1 = "▣"

            .AddSpanCell(80, 18, 1, 1)
            .Cells(80, 18).Value = X1
            .Cells(80, 18).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(80, 18).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(80, 18).Font = BasicFont

            .AddSpanCell(80, 19, 1, 7)
            .Cells(80, 19).Value = "1. 가끔 실금함"
            .Cells(80, 19).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(80, 19).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(80, 19).Font = BasicFont

            X1 = "□"
            If oldlR.E1 = 2 Then X1 = "▣"

            .AddSpanCell(80, 26, 1, 1)
            .Cells(80, 26).Value = X1
            .Cells(80, 26).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(80, 26).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(80, 26).Font = BasicFont

            .AddSpanCell(80, 27, 1, 7)
            .Cells(80, 27).Value = "2. 자주 실금함"
            .Cells(80, 27).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(80, 27).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(80, 27).Font = BasicFont

            X1 = "□"
            If oldlR.E1 = 3 Then X1 = "▣"

            .AddSpanCell(80, 34, 1, 1)
            .Cells(80, 34).Value = X1
            .Cells(80, 34).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(80, 34).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(80, 34).Font = BasicFont

            .AddSpanCell(80, 35, 1, 7)
            .Cells(80, 35).Value = "3. 조절 못함"
            .Cells(80, 35).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(80, 35).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(80, 35).Font = BasicFont


            ' Bladder control in row 81 copies the bowel row column for column, reading E2 instead
            ' of E1. Its four codes map the same way, 0 to 3.
            .AddSpanCell(81, 1, 1, 8)
            .Cells(81, 1).Value = "2. 소변조절 상태*"
            .Cells(81, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(81, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(81, 1).Font = HeadFont

            X1 = "□"
            If oldlR.E2 = 0 Then X1 = "▣"

            .AddSpanCell(81, 10, 1, 1)
            .Cells(81, 10).Value = X1
            .Cells(81, 10).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(81, 10).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(81, 10).Font = BasicFont

            .AddSpanCell(81, 11, 1, 7)
            .Cells(81, 11).Value = "0. 조절할 수 있음"
            .Cells(81, 11).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(81, 11).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(81, 11).Font = BasicFont

            X1 = "□"
            If oldlR.E2 = 1 Then X1 = "▣"

            .AddSpanCell(81, 18, 1, 1)
            .Cells(81, 18).Value = X1
            .Cells(81, 18).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(81, 18).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(81, 18).Font = BasicFont

            .AddSpanCell(81, 19, 1, 7)
            .Cells(81, 19).Value = "1. 가끔 실금함"
            .Cells(81, 19).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(81, 19).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(81, 19).Font = BasicFont

            X1 = "□"
            If oldlR.E2 = 2 Then X1 = "▣"

            .AddSpanCell(81, 26, 1, 1)
            .Cells(81, 26).Value = X1
            .Cells(81, 26).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(81, 26).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(81, 26).Font = BasicFont

            .AddSpanCell(81, 27, 1, 7)
            .Cells(81, 27).Value = "2. 자주 실금함"
            .Cells(81, 27).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(81, 27).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(81, 27).Font = BasicFont

            X1 = "□"
            If oldlR.E2 = 3 Then X1 = "▣"

            .AddSpanCell(81, 34, 1, 1)
            .Cells(81, 34).Value = X1
            .Cells(81, 34).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(81, 34).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(81, 34).Font = BasicFont

            .AddSpanCell(81, 35, 1, 7)
            .Cells(81, 35).Value = "3. 조절 못함"
            .Cells(81, 35).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(81, 35).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(81, 35).Font = BasicFont


            ' Item 3 is multi-select: each of the eight options is tested on its own, so any
            ' number of boxes can be filled at once. The options are laid out four per row over
            ' rows 83 and 84.
            .AddSpanCell(82, 1, 1, 48)
            .Cells(82, 1).Value = "3. 환자에게 실시하는 배변조절 기구 및 프로그램(해당항목에 모두 체크)"
            .Cells(82, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(82, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(82, 1).Font = HeadFont

            X1 = "□"
            ' E3 is read at indexes 1 to 8 for options a to h. Each box fills only when its
            ' element is exactly 1, and 0 or any other value leaves it empty. On both rows the
            ' boxes sit at columns 2, 13, 24 and 35, with 10-column labels right after them.
            If oldlR.E3(1) = 1 Then X1 = "▣"

            .AddSpanCell(83, 2, 1, 1)
            .Cells(83, 2).Value = X1
            .Cells(83, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(83, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(83, 2).Font = BasicFont

            .AddSpanCell(83, 3, 1, 10)
            .Cells(83, 3).Value = "a. 일정하게 짜여진 배뇨계획"
            .Cells(83, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(83, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(83, 3).Font = BasicFont

            X1 = "□"
            If oldlR.E3(2) = 1 Then X1 = "▣"

            .AddSpanCell(83, 13, 1, 1)
            .Cells(83, 13).Value = X1
            .Cells(83, 13).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(83, 13).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(83, 13).Font = BasicFont

            .AddSpanCell(83, 14, 1, 10)
            .Cells(83, 14).Value = "b. 방광 훈련 프로그램"
            .Cells(83, 14).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(83, 14).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(83, 14).Font = BasicFont

            X1 = "□"
            If oldlR.E3(3) = 1 Then X1 = "▣"

            .AddSpanCell(83, 24, 1, 1)
            .Cells(83, 24).Value = X1
            .Cells(83, 24).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(83, 24).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(83, 24).Font = BasicFont

            .AddSpanCell(83, 25, 1, 10)
            .Cells(83, 25).Value = "c. 규칙적 도뇨"
            .Cells(83, 25).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(83, 25).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(83, 25).Font = BasicFont

            X1 = "□"
            If oldlR.E3(4) = 1 Then X1 = "▣"

            .AddSpanCell(83, 35, 1, 1)
            .Cells(83, 35).Value = X1
            .Cells(83, 35).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(83, 35).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(83, 35).Font = BasicFont

            .AddSpanCell(83, 36, 1, 10)
            .Cells(83, 36).Value = "d. 외부(콘돔형) 카테터"
            .Cells(83, 36).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(83, 36).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(83, 36).Font = BasicFont


            X1 = "□"
            ' The second row repeats the column positions of row 83. E3(5) to E3(8) drive options
            ' e to h.
            If oldlR.E3(5) = 1 Then X1 = "▣"

            .AddSpanCell(84, 2, 1, 1)
            .Cells(84, 2).Value = X1
            .Cells(84, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(84, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(84, 2).Font = BasicFont

            .AddSpanCell(84, 3, 1, 10)
            .Cells(84, 3).Value = "e. 패드, 팬티형 기저귀"
            .Cells(84, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(84, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(84, 3).Font = BasicFont

            X1 = "□"
            If oldlR.E3(6) = 1 Then X1 = "▣"

            .AddSpanCell(84, 13, 1, 1)
            .Cells(84, 13).Value = X1
            .Cells(84, 13).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(84, 13).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(84, 13).Font = BasicFont

            .AddSpanCell(84, 14, 1, 10)
            .Cells(84, 14).Value = "f. 인공루"
            .Cells(84, 14).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(84, 14).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(84, 14).Font = BasicFont

            X1 = "□"
            If oldlR.E3(7) = 1 Then X1 = "▣"

            .AddSpanCell(84, 24, 1, 1)
            .Cells(84, 24).Value = X1
            .Cells(84, 24).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(84, 24).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(84, 24).Font = BasicFont

            .AddSpanCell(84, 25, 1, 10)
            .Cells(84, 25).Value = "g. 유치도뇨관 삽입"
            .Cells(84, 25).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(84, 25).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(84, 25).Font = BasicFont

            X1 = "□"
            ' The "none" option h is read from E3(8) like the others. Nothing here clears the
            ' other seven boxes when it is set, so the sheet shows whatever combination the record
            ' holds.
            If oldlR.E3(8) = 1 Then X1 = "▣"

            .AddSpanCell(84, 35, 1, 1)
            .Cells(84, 35).Value = X1
            .Cells(84, 35).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(84, 35).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(84, 35).Font = BasicFont

            .AddSpanCell(84, 36, 1, 10)
            .Cells(84, 36).Value = "h. 해당사항 없음"
            .Cells(84, 36).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(84, 36).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(84, 36).Font = BasicFont


            ' The section F title spans rows 86 and 87 at 11 points, and a border call frames it
            ' the same way as section E.
            .AddSpanCell(86, 1, 2, 48)
            .Cells(86, 1).Value = " F. 질 병 진 단"
            .Cells(86, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(86, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(86, 1).Font = New Font("돋움", 11, FontStyle.Bold)

            Call BorderSet(sprObj.ActiveSheet, 86, 1, 87, 48, Nothing, True, True, True, True)

            ' Disease item 1 is multi-select across F1 indexes 1 to 23, options a to w. Option a
            ' (diabetes) in row 90 carries two nested follow-up questions in rows 91 to 94 before
            ' the remaining options resume in row 95.
            .AddSpanCell(89, 1, 1, 48)
            .Cells(89, 1).Value = "1. 질병* (해당 항목에 모두 체크)"
            .Cells(89, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(89, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(89, 1).Font = HeadFont

            X1 = "□"
            ' F1 uses the same rule as E3: element exactly 1 fills the box. F1(1) drives the
            ' diabetes box at (90,2). The long label spans 40 columns because it includes the
            ' instruction about the follow-ups.
            If oldlR.F1(1) = 1 Then X1 = "▣"

            .AddSpanCell(90, 2, 1, 1)
            .Cells(90, 2).Value = X1
            .Cells(90, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(90, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(90, 2).Font = BasicFont

            .AddSpanCell(90, 3, 1, 40)
            .Cells(90, 3).Value = "a. 당뇨(☞ 당뇨에 '√'표한 경우만 아래 (1),(2) 문항에 응답)"
            .Cells(90, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(90, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(90, 3).Font = BasicFont

            ' The follow-ups are indented to column 3, one past the option box, and are drawn
            ' whether or not F1(1) is set. Their values are shown as stored, with no dependency on
            ' the diabetes box.
            .AddSpanCell(91, 3, 1, 25)
            .Cells(91, 3).Value = "(1) a. 지난 1개월 이내 혈당검사 실시 여부"
            .Cells(91, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(91, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(91, 3).Font = BasicFont

            X1 = "□"
            ' Unlike the numeric codes above, F1_a1_a is compared as text after Trim. So " 1" and
            ' "1" both fill the "yes" box, while an empty or Nothing value matches neither and
            ' leaves both boxes empty. Only the exact strings "0" and "1" produce a mark.
            If Trim(oldlR.F1_a1_a) = "0" Then X1 = "▣"

            .AddSpanCell(91, 29, 1, 1)
            .Cells(91, 29).Value = X1
            .Cells(91, 29).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(91, 29).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(91, 29).Font = BasicFont

            .AddSpanCell(91, 30, 1, 5)
            .Cells(91, 30).Value = "0. 아니오"
            .Cells(91, 30).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(91, 30).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(91, 30).Font = BasicFont

            X1 = "□"
            If Trim(oldlR.F1_a1_a) = "1" Then X1 = "▣"

            .AddSpanCell(91, 35, 1, 1)
            .Cells(91, 35).Value = X1
            .Cells(91, 35).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(91, 35).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(91, 35).Font = BasicFont

            .AddSpanCell(91, 36, 1, 3)
            .Cells(91, 36).Value = "1. 예"
            .Cells(91, 36).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(91, 36).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(91, 36).Font = BasicFont

            .AddSpanCell(92, 4, 1, 10)
            .Cells(92, 4).Value = "b. 실시한 경우 최근 혈당치"
            .Cells(92, 4).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(92, 4).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(92, 4).Font = BasicFont

            .AddSpanCell(92, 15, 1, 6)
            .Cells(92, 15).Value = "b-1. 공복시 혈당 :"
            .Cells(92, 15).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(92, 15).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(92, 15).Font = BasicFont

            .AddSpanCell(92, 21, 1, 3)
            ' The fasting glucose value goes into the 3-column span (92,21) unchanged, with no
            ' formatting or range check. The unit text follows in columns 24 to 26. The two value
            ' spans line up under the two right-aligned prompt labels.
            .Cells(92, 21).Value = oldlR.F1_a1_b1
            .Cells(92, 21).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(92, 21).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(92, 21).Font = BasicFont

            .AddSpanCell(92, 24, 1, 3)
            .Cells(92, 24).Value = "mg/dl"
            .Cells(92, 24).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(92, 24).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(92, 24).Font = BasicFont

            .AddSpanCell(92, 29, 1, 8)
            .Cells(92, 29).Value = "b-2. 식후 2시간 혈당 :"
            .Cells(92, 29).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(92, 29).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(92, 29).Font = BasicFont

            .AddSpanCell(92, 37, 1, 3)
            ' The post-meal value sits at (92,37) with its unit at 40, mirroring the fasting
            ' layout 16 columns further right.
            .Cells(92, 37).Value = oldlR.F1_a1_b2
            .Cells(92, 37).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(92, 37).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(92, 37).Font = BasicFont

            .AddSpanCell(92, 40, 1, 3)
            .Cells(92, 40).Value = "mg/dl"
            .Cells(92, 40).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(92, 40).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(92, 40).Font = BasicFont

            .AddSpanCell(93, 3, 1, 25)
            .Cells(93, 3).Value = "(2) a. 지난 1년 이내에 당화혈색소(HbA1c)검사 실시 여부"
            .Cells(93, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(93, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(93, 3).Font = BasicFont

            X1 = "□"
            ' F1_a2_a follows the same trimmed-text test as F1_a1_a, with "0" for the "no" box at
            ' column 29 and "1" for the "yes" box at column 35.
            If Trim(oldlR.F1_a2_a) = "0" Then X1 = "▣"

            .AddSpanCell(93, 29, 1, 1)
            .Cells(93, 29).Value = X1
            .Cells(93, 29).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(93, 29).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(93, 29).Font = BasicFont

            .AddSpanCell(93, 30, 1, 5)
            .Cells(93, 30).Value = "0. 아니오"
            .Cells(93, 30).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(93, 30).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(93, 30).Font = BasicFont

            X1 = "□"
            If Trim(oldlR.F1_a2_a) = "1" Then X1 = "▣"

            .AddSpanCell(93, 35, 1, 1)
            .Cells(93, 35).Value = X1
            .Cells(93, 35).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(93, 35).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(93, 35).Font = BasicFont

            .AddSpanCell(93, 36, 1, 3)
            .Cells(93, 36).Value = "1. 예"
            .Cells(93, 36).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(93, 36).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(93, 36).Font = BasicFont

            .AddSpanCell(94, 4, 1, 10)
            .Cells(94, 4).Value = "b. 실시한 경우 기재"
            .Cells(94, 4).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(94, 4).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(94, 4).Font = BasicFont

            .AddSpanCell(94, 15, 1, 6)
            .Cells(94, 15).Value = "b-1. HbA1c :"
            .Cells(94, 15).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(94, 15).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(94, 15).Font = BasicFont

            .AddSpanCell(94, 21, 1, 3)
            ' The HbA1c value is written raw into (94,21), with a percent sign after it in columns
            ' 24 to 26.
            .Cells(94, 21).Value = oldlR.F1_a2_b1
            .Cells(94, 21).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(94, 21).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(94, 21).Font = BasicFont

            .AddSpanCell(94, 24, 1, 3)
            .Cells(94, 24).Value = "%"
            .Cells(94, 24).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(94, 24).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(94, 24).Font = BasicFont

            .AddSpanCell(94, 29, 1, 8)
            .Cells(94, 29).Value = "b-2. 검사일 :"
            .Cells(94, 29).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(94, 29).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(94, 29).Font = BasicFont

            .AddSpanCell(94, 37, 1, 10)
            ' The test date is the only value on this page passed through vbFormat, with the
            ' "0000-00-00" mask. Its span is 10 columns wide, where the measured values use 3, to
            ' fit the masked text.
            .Cells(94, 37).Value = vbFormat(oldlR.F1_a2_b2, "0000-00-00")
            .Cells(94, 37).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(94, 37).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(94, 37).Font = BasicFont


            X1 = "□"
            ' From F1(2) on, options run across row 95 in pairs of a one-column box and a label.
            ' The box columns are 2, 9, 16, 25, 32 and 39, so a label's width decides where the
            ' next box starts. Lengthening a label therefore means moving every box after it.
            If oldlR.F1(2) = 1 Then X1 = "▣"

            .AddSpanCell(95, 2, 1, 1)
            .Cells(95, 2).Value = X1
            .Cells(95, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(95, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(95, 2).Font = BasicFont

            .AddSpanCell(95, 3, 1, 6)
            .Cells(95, 3).Value = "b. 고혈압"
            .Cells(95, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(95, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(95, 3).Font = BasicFont

            X1 = "□"
            If oldlR.F1(3) = 1 Then X1 = "▣"

            .AddSpanCell(95, 9, 1, 1)
            .Cells(95, 9).Value = X1
            .Cells(95, 9).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(95, 9).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(95, 9).Font = BasicFont

            .AddSpanCell(95, 10, 1, 6)
            .Cells(95, 10).Value = "c. 요로감염"
            .Cells(95, 10).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(95, 10).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(95, 10).Font = BasicFont

            X1 = "□"
            If oldlR.F1(4) = 1 Then X1 = "▣"

            .AddSpanCell(95, 16, 1, 1)
            .Cells(95, 16).Value = X1
            .Cells(95, 16).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(95, 16).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(95, 16).Font = BasicFont

            .AddSpanCell(95, 17, 1, 8)
            .Cells(95, 17).Value = "d. 말초혈관질환"
            .Cells(95, 17).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(95, 17).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(95, 17).Font = BasicFont

            X1 = "□"
            If oldlR.F1(5) = 1 Then X1 = "▣"

            .AddSpanCell(95, 25, 1, 1)
            .Cells(95, 25).Value = X1
            .Cells(95, 25).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(95, 25).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(95, 25).Font = BasicFont

            .AddSpanCell(95, 26, 1, 6)
            .Cells(95, 26).Value = "e. 하지마비"
            .Cells(95, 26).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(95, 26).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(95, 26).Font = BasicFont

            X1 = "□"
            If oldlR.F1(6) = 1 Then X1 = "▣"

            .AddSpanCell(95, 32, 1, 1)
            .Cells(95, 32).Value = X1
            .Cells(95, 32).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(95, 32).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(95, 32).Font = BasicFont

            .AddSpanCell(95, 33, 1, 6)
            .Cells(95, 33).Value = "f. 사지마비"
            .Cells(95, 33).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(95, 33).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(95, 33).Font = BasicFont

            X1 = "□"
            If oldlR.F1(7) = 1 Then X1 = "▣"

            .AddSpanCell(95, 39, 1, 1)
            .Cells(95, 39).Value = X1
            .Cells(95, 39).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(95, 39).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(95, 39).Font = BasicFont

            .AddSpanCell(95, 40, 1, 8)
            .Cells(95, 40).Value = "g. 편마비"
            .Cells(95, 40).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(95, 40).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(95, 40).Font = BasicFont

            X1 = "□"
            ' Row 96 carries F1(8) to F1(12), options h to l. The box columns repeat row 95's
            ' positions up to 32, and the last label runs 16 columns to column 48.
            If oldlR.F1(8) = 1 Then X1 = "▣"

            .AddSpanCell(96, 2, 1, 1)
            .Cells(96, 2).Value = X1
            .Cells(96, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(96, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(96, 2).Font = BasicFont

            .AddSpanCell(96, 3, 1, 6)
            .Cells(96, 3).Value = "h. 뇌성마비"
            .Cells(96, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(96, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(96, 3).Font = BasicFont

            X1 = "□"
            If oldlR.F1(9) = 1 Then X1 = "▣"

            .AddSpanCell(96, 9, 1, 1)
            .Cells(96, 9).Value = X1
            .Cells(96, 9).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(96, 9).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(96, 9).Font = BasicFont

            .AddSpanCell(96, 10, 1, 6)
            .Cells(96, 10).Value = "i. 뇌혈관질환"
            .Cells(96, 10).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(96, 10).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(96, 10).Font = BasicFont

            X1 = "□"
            If oldlR.F1(10) = 1 Then X1 = "▣"

            .AddSpanCell(96, 16, 1, 1)
            .Cells(96, 16).Value = X1
            .Cells(96, 16).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(96, 16).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(96, 16).Font = BasicFont

            .AddSpanCell(96, 17, 1, 8)
            .Cells(96, 17).Value = "j. 파킨슨병(G20)"
            .Cells(96, 17).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(96, 17).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(96, 17).Font = BasicFont

            X1 = "□"
            If oldlR.F1(11) = 1 Then X1 = "▣"

            .AddSpanCell(96, 25, 1, 1)
            .Cells(96, 25).Value = X1
            .Cells(96, 25).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(96, 25).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(96, 25).Font = BasicFont

            .AddSpanCell(96, 26, 1, 6)
            .Cells(96, 26).Value = "k. 척수손상"
            .Cells(96, 26).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(96, 26).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(96, 26).Font = BasicFont

            X1 = "□"
            If oldlR.F1(12) = 1 Then X1 = "▣"

            .AddSpanCell(96, 32, 1, 1)
            .Cells(96, 32).Value = X1
            .Cells(96, 32).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(96, 32).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(96, 32).Font = BasicFont

            .AddSpanCell(96, 33, 1, 16)
            .Cells(96, 33).Value = "l. 중증근무력증 및 기타 근신경 장애(G70)"
            .Cells(96, 33).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(96, 33).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(96, 33).Font = BasicFont

            X1 = "□"
            ' Row 97 carries F1(13) to F1(16). The first label is 13 columns wide, so the boxes
            ' fall at 2, 16, 25 and 32.
            If oldlR.F1(13) = 1 Then X1 = "▣"

            .AddSpanCell(97, 2, 1, 1)
            .Cells(97, 2).Value = X1
            .Cells(97, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(97, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(97, 2).Font = BasicFont

            .AddSpanCell(97, 3, 1, 13)
            .Cells(97, 3).Value = "m. 근육의 원발성 장애(G71)"
            .Cells(97, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(97, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(97, 3).Font = BasicFont

            X1 = "□"
            If oldlR.F1(14) = 1 Then X1 = "▣"

            .AddSpanCell(97, 16, 1, 1)
            .Cells(97, 16).Value = X1
            .Cells(97, 16).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(97, 16).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(97, 16).Font = BasicFont

            .AddSpanCell(97, 17, 1, 8)
            .Cells(97, 17).Value = "n. 다발경화증(G35)"
            .Cells(97, 17).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(97, 17).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(97, 17).Font = BasicFont

            X1 = "□"
            If oldlR.F1(15) = 1 Then X1 = "▣"

            .AddSpanCell(97, 25, 1, 1)
            .Cells(97, 25).Value = X1
            .Cells(97, 25).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(97, 25).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(97, 25).Font = BasicFont

            .AddSpanCell(97, 26, 1, 6)
            .Cells(97, 26).Value = "o. 헌팅톤병(G10)"
            .Cells(97, 26).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(97, 26).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(97, 26).Font = BasicFont

            X1 = "□"
            If oldlR.F1(16) = 1 Then X1 = "▣"

            .AddSpanCell(97, 32, 1, 1)
            .Cells(97, 32).Value = X1
            .Cells(97, 32).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(97, 32).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(97, 32).Font = BasicFont

            .AddSpanCell(97, 33, 1, 16)
            .Cells(97, 33).Value = "p. 유전성 운동실조(G11)"
            .Cells(97, 33).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(97, 33).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(97, 33).Font = BasicFont

            X1 = "□"
            ' Row 98 holds only two options, F1(17) and F1(18). The second label spans 32 columns,
            ' columns 17 to 48, so it can hold its longer text on one line.
            If oldlR.F1(17) = 1 Then X1 = "▣"

            .AddSpanCell(98, 2, 1, 1)
            .Cells(98, 2).Value = X1
            .Cells(98, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(98, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(98, 2).Font = BasicFont

            .AddSpanCell(98, 3, 1, 13)
            .Cells(98, 3).Value = "q. 척수성 근육취축 및 관련 증후군(G12)"
            .Cells(98, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(98, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(98, 3).Font = BasicFont

            X1 = "□"
            If oldlR.F1(18) = 1 Then X1 = "▣"

            .AddSpanCell(98, 16, 1, 1)
            .Cells(98, 16).Value = X1
            .Cells(98, 16).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(98, 16).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(98, 16).Font = BasicFont

            .AddSpanCell(98, 17, 1, 32)
            .Cells(98, 17).Value = "r. 달리 분류된 질환에서의 일차적으로 중추신경계통에 영향을 주는 전신 위축(G13)"
            .Cells(98, 17).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(98, 17).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(98, 17).Font = BasicFont

            X1 = "□"
            ' Row 99 carries F1(19) to F1(21), with boxes at 2, 16 and 32.
            If oldlR.F1(19) = 1 Then X1 = "▣"

            .AddSpanCell(99, 2, 1, 1)
            .Cells(99, 2).Value = X1
            .Cells(99, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(99, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(99, 2).Font = BasicFont

            .AddSpanCell(99, 3, 1, 13)
            .Cells(99, 3).Value = "s. 진행성 핵상성 안근마비(G23.1)"
            .Cells(99, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(99, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(99, 3).Font = BasicFont

            X1 = "□"
            If oldlR.F1(20) = 1 Then X1 = "▣"

            .AddSpanCell(99, 16, 1, 1)
            .Cells(99, 16).Value = X1
            .Cells(99, 16).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(99, 16).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(99, 16).Font = BasicFont

            .AddSpanCell(99, 17, 1, 15)
            .Cells(99, 17).Value = "t. 중추 신경계통의 비정형바이러스 감염(A81)"
            .Cells(99, 17).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(99, 17).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(99, 17).Font = BasicFont

            X1 = "□"
            If oldlR.F1(21) = 1 Then X1 = "▣"

            .AddSpanCell(99, 32, 1, 1)
            .Cells(99, 32).Value = X1
            .Cells(99, 32).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(99, 32).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(99, 32).Font = BasicFont

            .AddSpanCell(99, 33, 1, 16)
            .Cells(99, 33).Value = "u. 아급성 괴사성 뇌병증[리이증후군](G31.81)"
            .Cells(99, 33).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(99, 33).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(99, 33).Font = BasicFont

            X1 = "□"
            ' Row 100 ends the list with F1(22) and the "none" option F1(23). As in E3, nothing
            ' clears the other boxes when "none" is set.
            If oldlR.F1(22) = 1 Then X1 = "▣"

            .AddSpanCell(100, 2, 1, 1)
            .Cells(100, 2).Value = X1
            .Cells(100, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(100, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(100, 2).Font = BasicFont

            .AddSpanCell(100, 3, 1, 13)
            .Cells(100, 3).Value = "v. 후천성면역결핍증"
            .Cells(100, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(100, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(100, 3).Font = BasicFont

            X1 = "□"
            If oldlR.F1(23) = 1 Then X1 = "▣"

            .AddSpanCell(100, 16, 1, 1)
            .Cells(100, 16).Value = X1
            .Cells(100, 16).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(100, 16).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(100, 16).Font = BasicFont

            .AddSpanCell(100, 17, 1, 32)
            .Cells(100, 17).Value = "w. 해당사항 없음"
            .Cells(100, 17).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(100, 17).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(100, 17).Font = BasicFont

            ' Nutrition item 2 follows the same multi-select rule, reading F2 at indexes 1 to 8
            ' for options a to h across rows 102 to 104.
            .AddSpanCell(101, 1, 1, 48)
            .Cells(101, 1).Value = "2. 영양관련 장애* (해당 항목에 모두 체크)"
            .Cells(101, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(101, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(101, 1).Font = HeadFont

            X1 = "□"
            ' Row 102 holds F2(1) to F2(3) with boxes at 2, 16 and 25. Rows 103 and 104 use boxes
            ' at 2 and 25 for their long labels. F2(8) alone sits at column 39.
            If oldlR.F2(1) = 1 Then X1 = "▣"

            .AddSpanCell(102, 2, 1, 1)
            .Cells(102, 2).Value = X1
            .Cells(102, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(102, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(102, 2).Font = BasicFont

            .AddSpanCell(102, 3, 1, 13)
            .Cells(102, 3).Value = "a. 콰시오르코르(E40)"
            .Cells(102, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(102, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(102, 3).Font = BasicFont

            X1 = "□"
            If oldlR.F2(2) = 1 Then X1 = "▣"

            .AddSpanCell(102, 16, 1, 1)
            .Cells(102, 16).Value = X1
            .Cells(102, 16).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(102, 16).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(102, 16).Font = BasicFont

            .AddSpanCell(102, 17, 1, 8)
            .Cells(102, 17).Value = "b. 영양성 소모증(E41)"
            .Cells(102, 17).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(102, 17).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(102, 17).Font = BasicFont

            X1 = "□"
            If oldlR.F2(3) = 1 Then X1 = "▣"

            .AddSpanCell(102, 25, 1, 1)
            .Cells(102, 25).Value = X1
            .Cells(102, 25).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(102, 25).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(102, 25).Font = BasicFont

            .AddSpanCell(102, 26, 1, 22)
            .Cells(102, 26).Value = "c. 소모성 콰시오르코르(E42)"
            .Cells(102, 26).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(102, 26).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(102, 26).Font = BasicFont

            X1 = "□"
            ' Rows 103 and 104 give each label 22 columns, so only two options fit per row, until
            ' the last row adds a third box at column 39.
            If oldlR.F2(4) = 1 Then X1 = "▣"

            .AddSpanCell(103, 2, 1, 1)
            .Cells(103, 2).Value = X1
            .Cells(103, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(103, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(103, 2).Font = BasicFont

            .AddSpanCell(103, 3, 1, 22)
            .Cells(103, 3).Value = "d. 상세불명의 중증 단백칼로리 영양실조(E43)"
            .Cells(103, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(103, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(103, 3).Font = BasicFont

            X1 = "□"
            If oldlR.F2(5) = 1 Then X1 = "▣"

            .AddSpanCell(103, 25, 1, 1)
            .Cells(103, 25).Value = X1
            .Cells(103, 25).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(103, 25).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(103, 25).Font = BasicFont

            .AddSpanCell(103, 26, 1, 22)
            .Cells(103, 26).Value = "e. 중증도 및 경도의 단백칼로리 영양실조(E44)"
            .Cells(103, 26).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(103, 26).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(103, 26).Font = BasicFont

            X1 = "□"
            If oldlR.F2(6) = 1 Then X1 = "▣"

            .AddSpanCell(104, 2, 1, 1)
            .Cells(104, 2).Value = X1
            .Cells(104, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(104, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(104, 2).Font = BasicFont

            .AddSpanCell(104, 3, 1, 22)
            .Cells(104, 3).Value = "f. 단백칼로리 영양실조로 인한 발육지체(E45)"
            .Cells(104, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(104, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(104, 3).Font = BasicFont

            X1 = "□"
            If oldlR.F2(7) = 1 Then X1 = "▣"

            .AddSpanCell(104, 25, 1, 1)
            .Cells(104, 25).Value = X1
            .Cells(104, 25).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(104, 25).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(104, 25).Font = BasicFont

            .AddSpanCell(104, 26, 1, 13)
            .Cells(104, 26).Value = "g. 상세불명의 단백칼로리 영양실조(E46)"
            .Cells(104, 26).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(104, 26).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(104, 26).Font = BasicFont

            X1 = "□"
            ' The "none" option for nutrition is read from F2(8) and placed at the right end of
            ' row 104, after the 13-column label that ends at column 38.
            If oldlR.F2(8) = 1 Then X1 = "▣"

            .AddSpanCell(104, 39, 1, 1)
            .Cells(104, 39).Value = X1
            .Cells(104, 39).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(104, 39).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(104, 39).Font = BasicFont

            .AddSpanCell(104, 40, 1, 8)
            .Cells(104, 40).Value = "h. 해당사항 없음"
            .Cells(104, 40).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(104, 40).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(104, 40).Font = BasicFont


            ' Forces a printed page break at row 105, so this page's content ends at row 104 and
            ' whatever follows starts on a new page.
            .SetRowPageBreak(105, True)
        End With
    End Sub
#End Region
End Class
