' Draws one assessment record onto a FarPoint spread sheet as a printed-style form. It covers the
' section headers G through K, laid out in rows 106 to 169 on a grid whose labels start at column
' 1. The single method reads fields of an emrLtcDrgListRecord and, for each question, merges cells
' with AddSpanCell, writes the printed label, and turns the stored answer code into a filled or
' empty box glyph, a check mark, or raw text. modComSpread.BorderSet draws the boxes around
' section headers and the grid lines of the two tables. The last step puts the recorder's
' signature image into a cell, either from the record or through SignLoad_member using the class
' member DicUserSign. Option Strict Off lets the comparisons and Value assignments below convert
' implicitly between the record's field types and the literals they are tested against.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports pelnodexModComSpread

Partial Public Class clsSprDisp
    ''' <summary>
    ''' Renders sections G to K of oldlR into sprObj.ActiveSheet and returns nothing; the sheet is
    ''' the only output. oldlR must not be Nothing. Its indexed fields are read from index 1 upward:
    ''' G1 to 5, G2 to 3, I1_a and I1_b to 4, I4 to 5, I5 to 7, K1 to 12. Each of these arrays needs
    ''' at least that upper bound, or the read fails. Single-answer fields are compared against
    ''' small integer codes, and codes outside the tested range leave every box of that question
    ''' empty.
    ''' </summary>
    Private Sub ldlFormDisplayPage3(ByVal sprObj As FpSpread, ByVal oldlR As emrLtcDrgListRecord)
        ' i is reused three times: as the row counter of the pain grid, as the index into posX,
        ' and as the row counter of the ulcer grid. j maps the pain-grid row to its G2 index.
        Dim i As Integer, j As Integer
        ' Holds the glyph for one box, "□" for empty and "▣" for filled. It is reset to "□" before
        ' every test, so a box that was filled earlier cannot carry its state into the next box.
        Dim strChk As String
        ' These two Font objects are created once and shared by most cells. Bold marks question
        ' titles and the pain-grid check marks, and regular is used for options and values.
        ' Section headers and the underlined prompts create their own fonts instead.
        Dim fontBold As New System.Drawing.Font("돋움", 9, System.Drawing.FontStyle.Bold)
        Dim fontNormal As New System.Drawing.Font("돋움", 9, System.Drawing.FontStyle.Regular)

        ' Unqualified .Cells and .AddSpanCell calls inside this block act on sprObj.ActiveSheet.
        ' The BorderSet calls pass sprObj.ActiveSheet explicitly, so they draw on the same sheet.
        With sprObj.ActiveSheet
            ' Section header pattern, repeated at rows 119, 134, 154 and 159: a block two rows
            ' high and 48 columns wide, left aligned, in an 11-point bold font. BorderSet then
            ' outlines the two rows with all four flags set.
            Call .AddSpanCell(106, 1, 2, 48)
            .Cells(106, 1).Value = "G. 건 강 상 태"
            .Cells(106, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(106, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(106, 1).Font = New System.Drawing.Font("돋움", 11, System.Drawing.FontStyle.Bold)

            ' All four flags are True here, which outlines the whole two-row header block; the
            ' Nothing argument is passed the same way in every BorderSet call on this page.
            Call modComSpread.BorderSet(sprObj.ActiveSheet, 106, 1, 107, 48, Nothing, True, True, True, True)

            ' The question title takes columns 1 to 14 and the first option box sits at column 16,
            ' so column 15 stays blank as a gap between title and options.
            Call .AddSpanCell(109, 1, 1, 14)
            .Cells(109, 1).Value = "1. 문제상황* (해당 항목에 모두 체크)"
            .Cells(109, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(109, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(109, 1).Font = fontBold

            ' Multi-select pattern: each G1 element is tested on its own, and a box is filled only
            ' when its element equals 1. Any combination can show; for example, G1(2)=1 and
            ' G1(4)=1 with the rest 0 fill the "b" and "d" boxes only.
            strChk = "□"
            If oldlR.G1(1) = 1 Then strChk = "▣"
            ' Each box gets its own one-by-one span, and its label span starts in the next column.
            ' The next box column is the label start plus the label width: 17+2 gives 19, 20+3
            ' gives 23, 24+3 gives 27, and 28+5 gives 33. Widening one label means moving every
            ' later box on the row.
            Call .AddSpanCell(109, 16, 1, 1)
            .Cells(109, 16).Value = strChk
            .Cells(109, 16).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(109, 16).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(109, 16).Font = fontNormal

            Call .AddSpanCell(109, 17, 1, 2)
            .Cells(109, 17).Value = "a. 열"
            .Cells(109, 17).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(109, 17).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(109, 17).Font = fontNormal

            ' The G1(2) box at column 19 follows the "a" label span, which covers columns 17 and
            ' 18.
            strChk = "□"
            If oldlR.G1(2) = 1 Then strChk = "▣"
            Call .AddSpanCell(109, 19, 1, 1)
            .Cells(109, 19).Value = strChk
            .Cells(109, 19).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(109, 19).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(109, 19).Font = fontNormal
            Call .AddSpanCell(109, 20, 1, 3)
            .Cells(109, 20).Value = "b. 탈수"
            .Cells(109, 20).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(109, 20).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(109, 20).Font = fontNormal

            ' G1(3) fills the box at column 23. Its label span, columns 24 to 26, has the same
            ' width as the "b" label before it.
            strChk = "□"
            If oldlR.G1(3) = 1 Then strChk = "▣"
            Call .AddSpanCell(109, 23, 1, 1)
            .Cells(109, 23).Value = strChk
            .Cells(109, 23).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(109, 23).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(109, 23).Font = fontNormal
            Call .AddSpanCell(109, 24, 1, 3)
            .Cells(109, 24).Value = "c. 구토"
            .Cells(109, 24).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(109, 24).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(109, 24).Font = fontNormal

            ' G1(4) drives the box at column 27, and its label span of five columns ends at column
            ' 32, which places the last box at 33.
            strChk = "□"
            If oldlR.G1(4) = 1 Then strChk = "▣"
            Call .AddSpanCell(109, 27, 1, 1)
            .Cells(109, 27).Value = strChk
            .Cells(109, 27).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(109, 27).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(109, 27).Font = fontNormal
            Call .AddSpanCell(109, 28, 1, 5)
            .Cells(109, 28).Value = "d. 체내출혈"
            .Cells(109, 28).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(109, 28).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(109, 28).Font = fontNormal

            ' G1(5), the "none applies" option, is just one more independent box. Nothing here
            ' clears or dims boxes a to d when it is set, so a record holding both shows both
            ' filled.
            strChk = "□"
            If oldlR.G1(5) = 1 Then strChk = "▣"
            Call .AddSpanCell(109, 33, 1, 1)
            .Cells(109, 33).Value = strChk
            .Cells(109, 33).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(109, 33).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(109, 33).Font = fontNormal
            ' The last label spans columns 34 to 41 and closes the row; nothing else is written on
            ' row 109 after it.
            Call .AddSpanCell(109, 34, 1, 8)
            .Cells(109, 34).Value = "e. 해당사항 없음"
            .Cells(109, 34).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(109, 34).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(109, 34).Font = fontNormal


            ' Title row of the pain grid, spanning the full 48 columns above the table, which is
            ' narrower and ends at column 39.
            Call .AddSpanCell(110, 1, 1, 48)
            .Cells(110, 1).Value = "2. 통증의 강도 및 빈도* (해당 칸에 '√'표시)"
            .Cells(110, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(110, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(110, 1).Font = fontBold

            ' Header row of the pain grid. The item label takes columns 1 to 12, and the three
            ' answer columns take 9 columns each: 13 to 21, 22 to 30 and 31 to 39. Column 39 is
            ' also the right edge passed to BorderSet below.
            Call .AddSpanCell(111, 1, 1, 12)
            .Cells(111, 1).Value = "항 목"
            .Cells(111, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(111, 1).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(111, 1).Font = fontNormal
            ' The first answer column, for "no pain", is headed at column 13 and matches G2 code 0
            ' in the loop below.
            Call .AddSpanCell(111, 13, 1, 9)
            .Cells(111, 13).Value = "통증 없음"
            .Cells(111, 13).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(111, 13).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(111, 13).Font = fontNormal
            ' The middle answer column starts at 22 and matches G2 code 1.
            Call .AddSpanCell(111, 22, 1, 9)
            .Cells(111, 22).Value = "통증은 있으나 매일은 아님"
            .Cells(111, 22).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(111, 22).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(111, 22).Font = fontNormal
            ' The last answer column starts at 31 and matches G2 code 2.
            Call .AddSpanCell(111, 31, 1, 9)
            .Cells(111, 31).Value = "매일 통증이 있음"
            .Cells(111, 31).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(111, 31).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(111, 31).Font = fontNormal

            ' The item labels for rows 112 to 114 begin with two spaces to indent them under the
            ' header. Each row lines up with one G2 element: a with 1, b with 2, c with 3.
            Call .AddSpanCell(112, 1, 1, 12)
            .Cells(112, 1).Value = "  a. 경미한 통증"
            .Cells(112, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(112, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(112, 1).Font = fontNormal

            Call .AddSpanCell(113, 1, 1, 12)
            .Cells(113, 1).Value = "  b. 중증도의 통증"
            .Cells(113, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(113, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(113, 1).Font = fontNormal

            Call .AddSpanCell(114, 1, 1, 12)
            .Cells(114, 1).Value = "  c. 격렬하거나 참을 수 없는 통증"
            .Cells(114, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(114, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(114, 1).Font = fontNormal

            ' j starts at 0 and is incremented at the top of each pass, so row 112 reads G2(1),
            ' row 113 reads G2(2) and row 114 reads G2(3).
            j = 0
            For i = 112 To 114
                j = j + 1
                ' All three answer spans are merged on every row, whether or not they get a mark,
                ' so the grid has the same cell structure for any answer. G2(j) picks the column:
                ' 0 marks 13, 1 marks 22, 2 marks 31, and any other value leaves the row unmarked.
                ' For example, G2(3)=2 puts "√" at row 114, column 31.
                Call .AddSpanCell(i, 13, 1, 9)
                If oldlR.G2(j) = 0 Then
                    .Cells(i, 13).Value = "√"
                    .Cells(i, 13).VerticalAlignment = CellVerticalAlignment.Center
                    .Cells(i, 13).HorizontalAlignment = CellHorizontalAlignment.Center
                    .Cells(i, 13).Font = fontBold
                End If

                Call .AddSpanCell(i, 22, 1, 9)
                If oldlR.G2(j) = 1 Then
                    .Cells(i, 22).Value = "√"
                    .Cells(i, 22).VerticalAlignment = CellVerticalAlignment.Center
                    .Cells(i, 22).HorizontalAlignment = CellHorizontalAlignment.Center
                    .Cells(i, 22).Font = fontBold
                End If

                Call .AddSpanCell(i, 31, 1, 9)
                If oldlR.G2(j) = 2 Then
                    .Cells(i, 31).Value = "√"
                    .Cells(i, 31).VerticalAlignment = CellVerticalAlignment.Center
                    .Cells(i, 31).HorizontalAlignment = CellHorizontalAlignment.Center
                    .Cells(i, 31).Font = fontBold
                End If
            Next

            ' Outlines the whole pain table, header row included, from row 111 to 114 and column 1
            ' to 39.
            Call modComSpread.BorderSet(sprObj.ActiveSheet, 111, 1, 114, 39, Nothing, True, True, True, True)

            ' 12, 21 and 30 are the last columns of the label span and of the first two answer
            ' spans, so these calls fall on the boundaries between spans. Column 39 is left out
            ' because it is the last column of the range already outlined above.
            Dim pos() As Integer = New Integer() {12, 21, 30}
            Dim ii, jj As Integer

            ' Only the third flag is set for these single-column ranges, each running from row 111
            ' to 114; which edge that flag draws is decided by BorderSet.
            For ii = 0 To pos.Length - 1
                jj = pos(ii)
                Call modComSpread.BorderSet(sprObj.ActiveSheet, 111, jj, 114, jj, Nothing, False, False, True, False)
            Next

            ' Rows 111 to 113 are every row of the table except the last one, 114, which is the
            ' bottom row of the outlined range. Only the fourth flag is set, once per row across
            ' columns 1 to 39.
            For ii = 111 To 113
                Call modComSpread.BorderSet(sprObj.ActiveSheet, ii, 1, ii, 39, Nothing, False, False, False, True)
            Next

            ' Fall question block: the title takes columns 1 to 5, and both sub-questions start at
            ' column 7 with a 22-column text span. That puts their answer boxes at columns 29, 35
            ' and 39.
            Call .AddSpanCell(115, 1, 1, 5)
            .Cells(115, 1).Value = "2. 낙상 여부*"
            .Cells(115, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(115, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(115, 1).Font = fontBold

            Call .AddSpanCell(115, 7, 1, 22)
            .Cells(115, 7).Value = "a. 지난 30일 이내에 낙상 있었습니까?"
            .Cells(115, 7).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(115, 7).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(115, 7).Font = fontNormal

            ' Single-choice pattern: G3_a is compared with a different code for each box, 0, 1 or
            ' 2, so at most one box on the row is filled. A value outside 0 to 2 leaves all three
            ' empty. Rows 115, 116, 122, 123, 125, 126, 127, 142 and 144 reuse columns 29, 35 and
            ' 39, so their answers line up vertically.
            strChk = "□"
            If oldlR.G3_a = 0 Then strChk = "▣"
            Call .AddSpanCell(115, 29, 1, 1)
            .Cells(115, 29).Value = strChk
            .Cells(115, 29).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(115, 29).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(115, 29).Font = fontNormal

            ' The "0" option's label spans columns 30 to 34, which puts the next box at column 35.
            Call .AddSpanCell(115, 30, 1, 5)
            .Cells(115, 30).Value = "0. 아니오"
            .Cells(115, 30).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(115, 30).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(115, 30).Font = fontNormal

            ' G3_a code 1 fills the box at column 35. Its three-column label ends at 38, so the
            ' third box lands at 39.
            strChk = "□"
            If oldlR.G3_a = 1 Then strChk = "▣"
            Call .AddSpanCell(115, 35, 1, 1)
            .Cells(115, 35).Value = strChk
            .Cells(115, 35).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(115, 35).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(115, 35).Font = fontNormal
            Call .AddSpanCell(115, 36, 1, 3)
            .Cells(115, 36).Value = "1. 예"
            .Cells(115, 36).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(115, 36).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(115, 36).Font = fontNormal

            ' G3_a code 2 fills the box at column 39. The row's last label span runs from 40 to
            ' 45.
            strChk = "□"
            If oldlR.G3_a = 2 Then strChk = "▣"
            Call .AddSpanCell(115, 39, 1, 1)
            .Cells(115, 39).Value = strChk
            .Cells(115, 39).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(115, 39).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(115, 39).Font = fontNormal
            Call .AddSpanCell(115, 40, 1, 6)
            .Cells(115, 40).Value = "2. 확인불가"
            .Cells(115, 40).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(115, 40).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(115, 40).Font = fontNormal

            ' Row 116 repeats row 115's layout exactly, with G3_b in place of G3_a. Any column
            ' change to one row has to be made to the other for the boxes to stay aligned.
            Call .AddSpanCell(116, 7, 1, 22)
            .Cells(116, 7).Value = "b. 지난 30일에서 180일 사이에 낙상 있었습니까?"
            .Cells(116, 7).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(116, 7).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(116, 7).Font = fontNormal

            ' G3_b follows the same 0, 1, 2 coding as G3_a. Codes outside that range leave the row
            ' with three empty boxes.
            strChk = "□"
            If oldlR.G3_b = 0 Then strChk = "▣"
            Call .AddSpanCell(116, 29, 1, 1)
            .Cells(116, 29).Value = strChk
            .Cells(116, 29).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(116, 29).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(116, 29).Font = fontNormal

            Call .AddSpanCell(116, 30, 1, 5)
            .Cells(116, 30).Value = "0. 아니오"
            .Cells(116, 30).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(116, 30).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(116, 30).Font = fontNormal

            strChk = "□"
            If oldlR.G3_b = 1 Then strChk = "▣"
            Call .AddSpanCell(116, 35, 1, 1)
            .Cells(116, 35).Value = strChk
            .Cells(116, 35).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(116, 35).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(116, 35).Font = fontNormal
            Call .AddSpanCell(116, 36, 1, 3)
            .Cells(116, 36).Value = "1. 예"
            .Cells(116, 36).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(116, 36).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(116, 36).Font = fontNormal

            strChk = "□"
            If oldlR.G3_b = 2 Then strChk = "▣"
            Call .AddSpanCell(116, 39, 1, 1)
            .Cells(116, 39).Value = strChk
            .Cells(116, 39).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(116, 39).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(116, 39).Font = fontNormal
            Call .AddSpanCell(116, 40, 1, 6)
            .Cells(116, 40).Value = "2. 확인불가"
            .Cells(116, 40).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(116, 40).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(116, 40).Font = fontNormal

            ' This question has no sub-question text, so the boxes follow the title directly:
            ' column 7 for G4 code 0 and column 13 for code 1. Any other G4 value leaves both
            ' empty.
            Call .AddSpanCell(117, 1, 1, 5)
            .Cells(117, 1).Value = "3. 말기 질환*"
            .Cells(117, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(117, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(117, 1).Font = fontBold

            strChk = "□"
            If oldlR.G4 = 0 Then strChk = "▣"
            Call .AddSpanCell(117, 7, 1, 1)
            .Cells(117, 7).Value = strChk
            .Cells(117, 7).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(117, 7).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(117, 7).Font = fontNormal
            Call .AddSpanCell(117, 8, 1, 5)
            .Cells(117, 8).Value = "0. 아니오"
            .Cells(117, 8).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(117, 8).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(117, 8).Font = fontNormal

            ' The label for G4 code 0 spans columns 8 to 12, which places this second box at
            ' column 13.
            strChk = "□"
            If oldlR.G4 = 1 Then strChk = "▣"
            Call .AddSpanCell(117, 13, 1, 1)
            .Cells(117, 13).Value = strChk
            .Cells(117, 13).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(117, 13).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(117, 13).Font = fontNormal
            Call .AddSpanCell(117, 14, 1, 3)
            .Cells(117, 14).Value = "1. 예"
            .Cells(117, 14).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(117, 14).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(117, 14).Font = fontNormal

            ' Nutrition section header, drawn with the same two-row, 48-column pattern as the G
            ' header at row 106.
            Call .AddSpanCell(119, 1, 2, 48)
            .Cells(119, 1).Value = " H. 영 양 상 태"
            .Cells(119, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(119, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(119, 1).Font = New System.Drawing.Font("돋움", 11, System.Drawing.FontStyle.Bold)

            Call modComSpread.BorderSet(sprObj.ActiveSheet, 119, 1, 120, 48, Nothing, True, True, True, True)

            ' The H1 title is widened to 28 columns so that its two boxes fall on columns 29 and
            ' 35, the same columns as the sub-question rows.
            Call .AddSpanCell(122, 1, 1, 28)
            .Cells(122, 1).Value = "1. 물이나 음식물을 삼키기가 어렵습니까?"
            .Cells(122, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(122, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(122, 1).Font = fontBold

            ' H1 is a two-choice question: 0 fills the box at column 29, 1 fills the box at column
            ' 35, and any other value fills neither.
            strChk = "□"
            If oldlR.H1 = 0 Then strChk = "▣"
            Call .AddSpanCell(122, 29, 1, 1)
            .Cells(122, 29).Value = strChk
            .Cells(122, 29).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(122, 29).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(122, 29).Font = fontNormal
            Call .AddSpanCell(122, 30, 1, 5)
            .Cells(122, 30).Value = "0. 아니오"
            .Cells(122, 30).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(122, 30).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(122, 30).Font = fontNormal

            strChk = "□"
            If oldlR.H1 = 1 Then strChk = "▣"
            Call .AddSpanCell(122, 35, 1, 1)
            .Cells(122, 35).Value = strChk
            .Cells(122, 35).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(122, 35).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(122, 35).Font = fontNormal
            Call .AddSpanCell(122, 36, 1, 3)
            .Cells(122, 36).Value = "1. 예"
            .Cells(122, 36).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(122, 36).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(122, 36).Font = fontNormal

            ' Weight block: the title takes columns 1 to 5, and the sub-question rows 123 and 124
            ' indent to column 7, like the fall block above.
            Call .AddSpanCell(123, 1, 1, 5)
            .Cells(123, 1).Value = "2-1. 체중*"
            .Cells(123, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(123, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(123, 1).Font = fontBold

            Call .AddSpanCell(123, 7, 1, 22)
            .Cells(123, 7).Value = "a. 환자평가표 작성기간에 체중 측정여부"
            .Cells(123, 7).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(123, 7).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(123, 7).Font = fontNormal

            ' H21_a gets the two-choice treatment on columns 29 and 35, with 0 and 1 as the only
            ' codes that fill a box.
            strChk = "□"
            If oldlR.H21_a = 0 Then strChk = "▣"
            Call .AddSpanCell(123, 29, 1, 1)
            .Cells(123, 29).Value = strChk
            .Cells(123, 29).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(123, 29).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(123, 29).Font = fontNormal

            Call .AddSpanCell(123, 30, 1, 5)
            .Cells(123, 30).Value = "0. 아니오"
            .Cells(123, 30).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(123, 30).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(123, 30).Font = fontNormal

            strChk = "□"
            If oldlR.H21_a = 1 Then strChk = "▣"
            Call .AddSpanCell(123, 35, 1, 1)
            .Cells(123, 35).Value = strChk
            .Cells(123, 35).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(123, 35).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(123, 35).Font = fontNormal
            Call .AddSpanCell(123, 36, 1, 3)
            .Cells(123, 36).Value = "1. 예"
            .Cells(123, 36).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(123, 36).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(123, 36).Font = fontNormal

            ' Row 124 holds the measured values. The sub-item label sits at columns 7 to 14, and
            ' "b-1." is right aligned in columns 15 and 16 so it sits against the weight value.
            Call .AddSpanCell(124, 7, 1, 8)
            .Cells(124, 7).Value = "b. 측정한 경우 기재"
            .Cells(124, 7).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(124, 7).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(124, 7).Font = fontNormal

            Call .AddSpanCell(124, 15, 1, 2)
            .Cells(124, 15).Value = "b-1."
            .Cells(124, 15).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(124, 15).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(124, 15).Font = fontNormal

            ' H21_b1 is written into the cell as is, with no formatting or range check, and the
            ' unit text follows at column 20. Whatever the record holds, including an empty value,
            ' is what appears.
            Call .AddSpanCell(124, 17, 1, 3)
            .Cells(124, 17).Value = oldlR.H21_b1
            .Cells(124, 17).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(124, 17).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(124, 17).Font = fontNormal
            Call .AddSpanCell(124, 20, 1, 2)
            .Cells(124, 20).Value = "Kg."
            .Cells(124, 20).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(124, 20).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(124, 20).Font = fontNormal

            ' The "b-2" label is right aligned in columns 23 to 27 so it meets the date value that
            ' starts at column 28.
            Call .AddSpanCell(124, 23, 1, 5)
            .Cells(124, 23).Value = "b-2. 측정일 :"
            .Cells(124, 23).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(124, 23).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(124, 23).Font = fontNormal

            Call .AddSpanCell(124, 28, 1, 10)
            ' vbFormat is given a pattern with four, two and two digit placeholders labelled year,
            ' month and day. This row is drawn whatever H21_a holds, so a record marked as not
            ' measured still shows whatever H21_b2 formats to.
            .Cells(124, 28).Value = vbFormat(oldlR.H21_b2, "0000년 00월 00일")
            .Cells(124, 28).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(124, 28).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(124, 28).Font = fontNormal

            ' The weight-loss question uses the full three-choice layout on columns 29, 35 and 39.
            Call .AddSpanCell(125, 1, 1, 28)
            .Cells(125, 1).Value = "2. 체중감소가 있습니까?"
            .Cells(125, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(125, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(125, 1).Font = fontBold

            ' H22 codes 0, 1 and 2 each fill a single box; any other value fills none of the
            ' three.
            strChk = "□"
            If oldlR.H22 = 0 Then strChk = "▣"
            Call .AddSpanCell(125, 29, 1, 1)
            .Cells(125, 29).Value = strChk
            .Cells(125, 29).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(125, 29).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(125, 29).Font = fontNormal

            Call .AddSpanCell(125, 30, 1, 5)
            .Cells(125, 30).Value = "0. 아니오"
            .Cells(125, 30).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(125, 30).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(125, 30).Font = fontNormal

            strChk = "□"
            If oldlR.H22 = 1 Then strChk = "▣"
            Call .AddSpanCell(125, 35, 1, 1)
            .Cells(125, 35).Value = strChk
            .Cells(125, 35).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(125, 35).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(125, 35).Font = fontNormal
            Call .AddSpanCell(125, 36, 1, 3)
            .Cells(125, 36).Value = "1. 예"
            .Cells(125, 36).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(125, 36).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(125, 36).Font = fontNormal

            strChk = "□"
            If oldlR.H22 = 2 Then strChk = "▣"
            Call .AddSpanCell(125, 39, 1, 1)
            .Cells(125, 39).Value = strChk
            .Cells(125, 39).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(125, 39).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(125, 39).Font = fontNormal
            Call .AddSpanCell(125, 40, 1, 6)
            .Cells(125, 40).Value = "2. 확인불가"
            .Cells(125, 40).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(125, 40).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(125, 40).Font = fontNormal

            ' Feeding-method block: the title takes columns 1 to 8, and the two sub-questions on
            ' rows 126 and 127 start at column 9. Their 20-column text spans still end at column
            ' 28, so the boxes stay on 29 and 35.
            Call .AddSpanCell(126, 1, 1, 8)
            .Cells(126, 1).Value = "3. 영양섭취 방법*"
            .Cells(126, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(126, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(126, 1).Font = fontBold

            Call .AddSpanCell(126, 9, 1, 20)
            .Cells(126, 9).Value = "a. 정맥영양을 하고 있습니까?"
            .Cells(126, 9).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(126, 9).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(126, 9).Font = fontNormal

            ' H3_a is a two-choice question: 0 fills column 29, 1 fills column 35, and any other
            ' value fills neither.
            strChk = "□"
            If oldlR.H3_a = 0 Then strChk = "▣"
            Call .AddSpanCell(126, 29, 1, 1)
            .Cells(126, 29).Value = strChk
            .Cells(126, 29).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(126, 29).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(126, 29).Font = fontNormal
            Call .AddSpanCell(126, 30, 1, 5)
            .Cells(126, 30).Value = "0. 아니오"
            .Cells(126, 30).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(126, 30).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(126, 30).Font = fontNormal

            strChk = "□"
            If oldlR.H3_a = 1 Then strChk = "▣"
            Call .AddSpanCell(126, 35, 1, 1)
            .Cells(126, 35).Value = strChk
            .Cells(126, 35).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(126, 35).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(126, 35).Font = fontNormal

            Call .AddSpanCell(126, 36, 1, 3)
            .Cells(126, 36).Value = "1. 예"
            .Cells(126, 36).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(126, 36).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(126, 36).Font = fontNormal

            Call .AddSpanCell(127, 9, 1, 20)
            .Cells(127, 9).Value = "b. 경관영양을 하고 있습니까?"
            .Cells(127, 9).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(127, 9).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(127, 9).Font = fontNormal

            ' H3_b is tested the same way as H3_a and on the same columns, one row lower.
            strChk = "□"
            If oldlR.H3_b = 0 Then strChk = "▣"
            Call .AddSpanCell(127, 29, 1, 1)
            .Cells(127, 29).Value = strChk
            .Cells(127, 29).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(127, 29).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(127, 29).Font = fontNormal
            Call .AddSpanCell(127, 30, 1, 5)
            .Cells(127, 30).Value = "0. 아니오"
            .Cells(127, 30).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(127, 30).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(127, 30).Font = fontNormal

            strChk = "□"
            If oldlR.H3_b = 1 Then strChk = "▣"
            Call .AddSpanCell(127, 35, 1, 1)
            .Cells(127, 35).Value = strChk
            .Cells(127, 35).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(127, 35).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(127, 35).Font = fontNormal
            Call .AddSpanCell(127, 36, 1, 3)
            .Cells(127, 36).Value = "1. 예"
            .Cells(127, 36).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(127, 36).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(127, 36).Font = fontNormal

            ' The condition in this title, answer only when either feeding method is 1, is printed
            ' text only. The H4_a and H4_b boxes below are drawn from their own fields whatever
            ' H3_a and H3_b hold.
            Call .AddSpanCell(128, 1, 1, 48)
            .Cells(128, 1).Value = "4. 정맥 또는 경관을 통한 섭취* (☞ '3. 영양섭취 방법'중 하나라도 '1.예'인 경우만 응답)"
            .Cells(128, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(128, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(128, 1).Font = fontBold

            ' The sub-question text starts at column 2, one column in from the title, and the
            ' answer boxes on the next row indent one more, to column 3.
            Call .AddSpanCell(129, 2, 1, 48)
            .Cells(129, 2).Value = "a. 지난 3일 동안에 정맥 또는 경관으로 섭취한 칼로리의 비율(1일 평균)"
            .Cells(129, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(129, 2).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(129, 2).Font = fontNormal

            ' Unlike the integer questions, H4_a is trimmed and compared with the digit strings
            ' "0" to "4", so surrounding spaces do not stop a match. A blank value, or text such
            ' as "00", matches none of them and leaves all five boxes empty.
            strChk = "□"
            If Trim(oldlR.H4_a) = "0" Then strChk = "▣"
            Call .AddSpanCell(130, 3, 1, 1)
            .Cells(130, 3).Value = strChk
            .Cells(130, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(130, 3).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(130, 3).Font = fontNormal

            Call .AddSpanCell(130, 4, 1, 6)
            .Cells(130, 4).Value = "0. 없음"
            .Cells(130, 4).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(130, 4).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(130, 4).Font = fontNormal

            ' The boxes sit seven columns apart, at 3, 10, 17, 24 and 31, each followed by a
            ' six-column label; code k fills the box at column 3+7k, so "1" fills column 10.
            strChk = "□"
            If Trim(oldlR.H4_a) = "1" Then strChk = "▣"
            Call .AddSpanCell(130, 10, 1, 1)
            .Cells(130, 10).Value = strChk
            .Cells(130, 10).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(130, 10).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(130, 10).Font = fontNormal

            Call .AddSpanCell(130, 11, 1, 6)
            .Cells(130, 11).Value = "1. 1-25%"
            .Cells(130, 11).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(130, 11).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(130, 11).Font = fontNormal

            strChk = "□"
            If Trim(oldlR.H4_a) = "2" Then strChk = "▣"
            Call .AddSpanCell(130, 17, 1, 1)
            .Cells(130, 17).Value = strChk
            .Cells(130, 17).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(130, 17).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(130, 17).Font = fontNormal

            Call .AddSpanCell(130, 18, 1, 6)
            .Cells(130, 18).Value = "2. 26-50%"
            .Cells(130, 18).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(130, 18).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(130, 18).Font = fontNormal

            strChk = "□"
            If Trim(oldlR.H4_a) = "3" Then strChk = "▣"
            Call .AddSpanCell(130, 24, 1, 1)
            .Cells(130, 24).Value = strChk
            .Cells(130, 24).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(130, 24).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(130, 24).Font = fontNormal

            Call .AddSpanCell(130, 25, 1, 6)
            .Cells(130, 25).Value = "3. 51-75%"
            .Cells(130, 25).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(130, 25).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(130, 25).Font = fontNormal

            ' H4_a code "4" fills the box at column 31. This row has no sixth option, so it ends
            ' with the label at columns 32 to 37.
            strChk = "□"
            If Trim(oldlR.H4_a) = "4" Then strChk = "▣"
            Call .AddSpanCell(130, 31, 1, 1)
            .Cells(130, 31).Value = strChk
            .Cells(130, 31).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(130, 31).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(130, 31).Font = fontNormal

            Call .AddSpanCell(130, 32, 1, 6)
            .Cells(130, 32).Value = "4. 76-100%"
            .Cells(130, 32).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(130, 32).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(130, 32).Font = fontNormal

            Call .AddSpanCell(131, 2, 1, 48)
            .Cells(131, 2).Value = "b. 지난 3일 동안에 정맥 또는 경관으로 섭취한 수분량(1일 평균)"
            .Cells(131, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(131, 2).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(131, 2).Font = fontNormal

            ' H4_b uses the same trimmed digit comparison but has six options, "0" to "5". The
            ' extra box sits at column 38, continuing the step of seven columns.
            strChk = "□"
            If Trim(oldlR.H4_b) = "0" Then strChk = "▣"
            Call .AddSpanCell(132, 3, 1, 1)
            .Cells(132, 3).Value = strChk
            .Cells(132, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(132, 3).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(132, 3).Font = fontNormal

            ' This first label is five columns wide rather than six, so column 9 stays empty, but
            ' the next box is still at column 10, keeping the step of seven columns.
            Call .AddSpanCell(132, 4, 1, 5)
            .Cells(132, 4).Value = "0. 없음"
            .Cells(132, 4).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(132, 4).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(132, 4).Font = fontNormal

            strChk = "□"
            If Trim(oldlR.H4_b) = "1" Then strChk = "▣"
            Call .AddSpanCell(132, 10, 1, 1)
            .Cells(132, 10).Value = strChk
            .Cells(132, 10).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(132, 10).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(132, 10).Font = fontNormal

            Call .AddSpanCell(132, 11, 1, 6)
            .Cells(132, 11).Value = "1. 1-500ml"
            .Cells(132, 11).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(132, 11).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(132, 11).Font = fontNormal

            strChk = "□"
            If Trim(oldlR.H4_b) = "2" Then strChk = "▣"
            Call .AddSpanCell(132, 17, 1, 1)
            .Cells(132, 17).Value = strChk
            .Cells(132, 17).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(132, 17).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(132, 17).Font = fontNormal

            Call .AddSpanCell(132, 18, 1, 6)
            .Cells(132, 18).Value = "2. 501-1000ml"
            .Cells(132, 18).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(132, 18).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(132, 18).Font = fontNormal

            strChk = "□"
            If Trim(oldlR.H4_b) = "3" Then strChk = "▣"
            Call .AddSpanCell(132, 24, 1, 1)
            .Cells(132, 24).Value = strChk
            .Cells(132, 24).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(132, 24).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(132, 24).Font = fontNormal

            Call .AddSpanCell(132, 25, 1, 6)
            .Cells(132, 25).Value = "3. 1001-1500ml"
            .Cells(132, 25).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(132, 25).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(132, 25).Font = fontNormal

            strChk = "□"
            If Trim(oldlR.H4_b) = "4" Then strChk = "▣"
            Call .AddSpanCell(132, 31, 1, 1)
            .Cells(132, 31).Value = strChk
            .Cells(132, 31).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(132, 31).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(132, 31).Font = fontNormal

            Call .AddSpanCell(132, 32, 1, 6)
            .Cells(132, 32).Value = "4. 1501-2000ml"
            .Cells(132, 32).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(132, 32).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(132, 32).Font = fontNormal

            ' H4_b code "5" fills the box at column 38, and its label takes columns 39 to 44, the
            ' furthest right of any option in this block.
            strChk = "□"
            If Trim(oldlR.H4_b) = "5" Then strChk = "▣"
            Call .AddSpanCell(132, 38, 1, 1)
            .Cells(132, 38).Value = strChk
            .Cells(132, 38).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(132, 38).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(132, 38).Font = fontNormal

            Call .AddSpanCell(132, 39, 1, 6)
            .Cells(132, 39).Value = "5. 2001ml이상"
            .Cells(132, 39).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(132, 39).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(132, 39).Font = fontNormal

            ' Skin section header, drawn with the same two-row pattern and border call as the
            ' other section headers.
            Call .AddSpanCell(134, 1, 2, 48)
            .Cells(134, 1).Value = " I. 피 부 상 태"
            .Cells(134, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(134, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(134, 1).Font = New System.Drawing.Font("돋움", 11, System.Drawing.FontStyle.Bold)

            Call modComSpread.BorderSet(sprObj.ActiveSheet, 134, 1, 135, 48, Nothing, True, True, True, True)

            ' The title notes that counts are entered as 0 when absent. The code writes the stored
            ' counts as they are and adds no default.
            Call .AddSpanCell(137, 1, 1, 48)
            .Cells(137, 1).Value = "1. 피부궤양(욕창 또는 울혈성 궤양 등)수 기재* (없는 경우 '0'으로 기재)"
            .Cells(137, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(137, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(137, 1).Font = fontBold

            ' Header row of the ulcer table. The item label takes columns 1 to 10, and the four
            ' stage columns take three columns each: 11 to 13, 14 to 16, 17 to 19 and 20 to 22.
            ' Column 22 is the table's right edge passed to BorderSet.
            Call .AddSpanCell(138, 1, 1, 10)
            .Cells(138, 1).Value = "문 항"
            .Cells(138, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(138, 1).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(138, 1).Font = fontNormal
            Call .AddSpanCell(138, 11, 1, 3)
            .Cells(138, 11).Value = "1단계"
            .Cells(138, 11).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(138, 11).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(138, 11).Font = fontNormal
            Call .AddSpanCell(138, 14, 1, 3)
            .Cells(138, 14).Value = "2단계"
            .Cells(138, 14).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(138, 14).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(138, 14).Font = fontNormal
            Call .AddSpanCell(138, 17, 1, 3)
            .Cells(138, 17).Value = "3단계"
            .Cells(138, 17).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(138, 17).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(138, 17).Font = fontNormal
            Call .AddSpanCell(138, 20, 1, 3)
            .Cells(138, 20).Value = "4단계"
            .Cells(138, 20).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(138, 20).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(138, 20).Font = fontNormal

            ' Row 139 is the pressure-ulcer row, filled from I1_a, and row 140 is the other-ulcer
            ' row, filled from I1_b; both labels are centred in columns 1 to 10.
            Call .AddSpanCell(139, 1, 1, 10)
            .Cells(139, 1).Value = " 욕창(압박성 궤양)"
            .Cells(139, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(139, 1).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(139, 1).Font = fontNormal
            Call .AddSpanCell(140, 1, 1, 10)
            .Cells(140, 1).Value = " 울혈성 또는 허혈성 궤양등"
            .Cells(140, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(140, 1).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(140, 1).Font = fontNormal

            ' Stage k of I1_a is written raw into the column 11+3(k−1), so stage 3 goes to column
            ' 17 and stage 4 to column 20. The values are not formatted, so they appear exactly as
            ' stored.
            Call .AddSpanCell(139, 11, 1, 3)
            .Cells(139, 11).Value = oldlR.I1_a(1)
            .Cells(139, 11).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(139, 11).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(139, 11).Font = fontNormal
            Call .AddSpanCell(139, 14, 1, 3)
            .Cells(139, 14).Value = oldlR.I1_a(2)
            .Cells(139, 14).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(139, 14).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(139, 14).Font = fontNormal
            Call .AddSpanCell(139, 17, 1, 3)
            .Cells(139, 17).Value = oldlR.I1_a(3)
            .Cells(139, 17).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(139, 17).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(139, 17).Font = fontNormal
            Call .AddSpanCell(139, 20, 1, 3)
            .Cells(139, 20).Value = oldlR.I1_a(4)
            .Cells(139, 20).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(139, 20).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(139, 20).Font = fontNormal

            ' I1_b fills row 140 with the same stage-to-column mapping as I1_a on row 139.
            Call .AddSpanCell(140, 11, 1, 3)
            .Cells(140, 11).Value = oldlR.I1_b(1)
            .Cells(140, 11).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(140, 11).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(140, 11).Font = fontNormal
            Call .AddSpanCell(140, 14, 1, 3)
            .Cells(140, 14).Value = oldlR.I1_b(2)
            .Cells(140, 14).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(140, 14).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(140, 14).Font = fontNormal
            Call .AddSpanCell(140, 17, 1, 3)
            .Cells(140, 17).Value = oldlR.I1_b(3)
            .Cells(140, 17).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(140, 17).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(140, 17).Font = fontNormal
            Call .AddSpanCell(140, 20, 1, 3)
            .Cells(140, 20).Value = oldlR.I1_b(4)
            .Cells(140, 20).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(140, 20).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(140, 20).Font = fontNormal

            ' Outlines the ulcer table, from row 138 to 140 and column 1 to 22, header row
            ' included.
            Call modComSpread.BorderSet(sprObj.ActiveSheet, 138, 1, 140, 22, Nothing, True, True, True, True)

            ' 10, 13, 16 and 19 are the last columns of every span except the final one, so these
            ' single-column calls fall on span boundaries. Column 22 is left out because it is the
            ' edge of the range already outlined.
            Dim posX() As Integer = New Integer() {10, 13, 16, 19}
            Dim iX As Integer

            ' Same pattern as the pain grid: only the third flag is set, on a column range from
            ' row 138 to 140.
            For i = 0 To posX.Length - 1
                iX = posX(i)
                Call modComSpread.BorderSet(sprObj.ActiveSheet, 138, iX, 140, iX, Nothing, False, False, True, False)
            Next

            ' Rows 138 and 139 are all rows of the ulcer table but the last, with the same
            ' fourth-flag-only call used for the pain grid.
            For i = 138 To 139
                Call modComSpread.BorderSet(sprObj.ActiveSheet, i, 1, i, 22, Nothing, False, False, False, True)
            Next

            Call .AddSpanCell(141, 1, 1, 48)
            .Cells(141, 1).Value = "2. 새로 발생한 욕창* (압박성 궤양)"
            .Cells(141, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(141, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(141, 1).Font = fontBold

            ' The sub-question text spans columns 2 to 28, so the answer boxes again fall on 29
            ' and 35.
            Call .AddSpanCell(142, 2, 1, 27)
            .Cells(142, 2).Value = "a. 이전 평가 이후 새로운 욕창(압박성 궤양)발생 여부"
            .Cells(142, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(142, 2).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(142, 2).Font = fontNormal

            ' I2_a is a two-choice question: 0 fills column 29 ("none"), 1 fills column 35
            ' ("present"), and any other value fills neither.
            strChk = "□"
            If oldlR.I2_a = 0 Then strChk = "▣"
            Call .AddSpanCell(142, 29, 1, 1)
            .Cells(142, 29).Value = strChk
            .Cells(142, 29).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(142, 29).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(142, 29).Font = fontNormal
            Call .AddSpanCell(142, 30, 1, 5)
            .Cells(142, 30).Value = "0. 없음"
            .Cells(142, 30).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(142, 30).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(142, 30).Font = fontNormal

            strChk = "□"
            If oldlR.I2_a = 1 Then strChk = "▣"
            Call .AddSpanCell(142, 35, 1, 1)
            .Cells(142, 35).Value = strChk
            .Cells(142, 35).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(142, 35).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(142, 35).Font = fontNormal
            Call .AddSpanCell(142, 36, 1, 3)
            .Cells(142, 36).Value = "1. 있음"
            .Cells(142, 36).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(142, 36).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(142, 36).Font = fontNormal

            ' The date row is drawn whatever I2_a holds. I2_b goes through the same vbFormat
            ' pattern as the weighing date, and the "발생일" label is right aligned in columns 9 to
            ' 12 against it.
            Call .AddSpanCell(143, 2, 1, 7)
            .Cells(143, 2).Value = "b. 발생한 경우 기재"
            .Cells(143, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(143, 2).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(143, 2).Font = fontNormal

            Call .AddSpanCell(143, 9, 1, 4)
            .Cells(143, 9).Value = "발생일 :"
            .Cells(143, 9).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(143, 9).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(143, 9).Font = fontNormal
            Call .AddSpanCell(143, 13, 1, 10)
            .Cells(143, 13).Value = vbFormat(oldlR.I2_b, "0000년 00월 00일")
            .Cells(143, 13).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(143, 13).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(143, 13).Font = fontNormal

            ' The title spans 28 columns so that I3's three boxes use the shared columns 29, 35
            ' and 39.
            Call .AddSpanCell(144, 1, 1, 28)
            .Cells(144, 1).Value = "3. 지난 1년 사이의 욕창(압박성 궤양) 과거력* (현재의 욕창은 제외)"
            .Cells(144, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(144, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(144, 1).Font = fontBold

            ' I3 codes 0, 1 and 2 each fill one box; any other value leaves the three boxes empty.
            strChk = "□"
            If oldlR.I3 = 0 Then strChk = "▣"
            Call .AddSpanCell(144, 29, 1, 1)
            .Cells(144, 29).Value = strChk
            .Cells(144, 29).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(144, 29).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(144, 29).Font = fontNormal
            Call .AddSpanCell(144, 30, 1, 5)
            .Cells(144, 30).Value = "0. 없음"
            .Cells(144, 30).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(144, 30).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(144, 30).Font = fontNormal

            strChk = "□"
            If oldlR.I3 = 1 Then strChk = "▣"
            Call .AddSpanCell(144, 35, 1, 1)
            .Cells(144, 35).Value = strChk
            .Cells(144, 35).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(144, 35).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(144, 35).Font = fontNormal
            Call .AddSpanCell(144, 36, 1, 3)
            .Cells(144, 36).Value = "1. 있음"
            .Cells(144, 36).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(144, 36).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(144, 36).Font = fontNormal

            strChk = "□"
            If oldlR.I3 = 2 Then strChk = "▣"
            Call .AddSpanCell(144, 39, 1, 1)
            .Cells(144, 39).Value = strChk
            .Cells(144, 39).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(144, 39).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(144, 39).Font = fontNormal
            Call .AddSpanCell(144, 40, 1, 6)
            .Cells(144, 40).Value = "2. 확인불가"
            .Cells(144, 40).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(144, 40).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(144, 40).Font = fontNormal

            ' The other-skin-problems question is multi-select over I4(1) to I4(5), laid out on
            ' rows 146 and 147. Each box is filled only when its element equals 1.
            Call .AddSpanCell(145, 1, 1, 48)
            .Cells(145, 1).Value = "4. 피부의 기타 문제* (해당 항목에 모두 체크)"
            .Cells(145, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(145, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(145, 1).Font = fontBold

            strChk = "□"
            If oldlR.I4(1) = 1 Then strChk = "▣"
            Call .AddSpanCell(146, 2, 1, 1)
            .Cells(146, 2).Value = strChk
            .Cells(146, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(146, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(146, 2).Font = fontNormal

            Call .AddSpanCell(146, 3, 1, 7)
            .Cells(146, 3).Value = "a. 2도 이상의 화상"
            .Cells(146, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(146, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(146, 3).Font = fontNormal

            ' The I4(2) box at column 10 carries a bracketed location prompt after its label; the
            ' brackets sit at columns 18 and 33.
            strChk = "□"
            If oldlR.I4(2) = 1 Then strChk = "▣"
            Call .AddSpanCell(146, 10, 1, 1)
            .Cells(146, 10).Value = strChk
            .Cells(146, 10).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(146, 10).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(146, 10).Font = fontNormal

            Call .AddSpanCell(146, 11, 1, 7)
            .Cells(146, 11).Value = "b. 개방성 피부병변"
            .Cells(146, 11).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(146, 11).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(146, 11).Font = fontNormal
            Call .AddSpanCell(146, 18, 1, 1)
            .Cells(146, 18).Value = "("
            .Cells(146, 18).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(146, 18).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(146, 18).Font = fontNormal
            ' The prompt gets a new underlined 9-point font; the shared fonts are bold or regular
            ' only.
            Call .AddSpanCell(146, 19, 1, 6)
            .Cells(146, 19).Value = "☞ 피부병변 부위"
            .Cells(146, 19).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(146, 19).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(146, 19).Font = New System.Drawing.Font("돋움", 9, System.Drawing.FontStyle.Underline)

            ' The location boxes are tested against I4_b1 and I4_b2 on their own, not against
            ' I4(2). A location can show as filled even when the "b" box is empty, and both
            ' locations can be filled together.
            strChk = "□"
            If oldlR.I4_b1 = 1 Then strChk = "▣"
            Call .AddSpanCell(146, 25, 1, 1)
            .Cells(146, 25).Value = strChk
            .Cells(146, 25).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(146, 25).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(146, 25).Font = fontNormal
            Call .AddSpanCell(146, 26, 1, 2)
            .Cells(146, 26).Value = "1. 발"
            .Cells(146, 26).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(146, 26).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(146, 26).Font = fontNormal

            ' I4_b2 fills the box at column 28. Its four-column label ends at 32, just before the
            ' closing bracket at 33.
            strChk = "□"
            If oldlR.I4_b2 = 1 Then strChk = "▣"
            Call .AddSpanCell(146, 28, 1, 1)
            .Cells(146, 28).Value = strChk
            .Cells(146, 28).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(146, 28).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(146, 28).Font = fontNormal
            Call .AddSpanCell(146, 29, 1, 4)
            .Cells(146, 29).Value = "2. 발 이외"
            .Cells(146, 29).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(146, 29).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(146, 29).Font = fontNormal
            Call .AddSpanCell(146, 33, 1, 1)
            .Cells(146, 33).Value = ")"
            .Cells(146, 33).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(146, 33).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(146, 33).Font = fontNormal

            ' Row 147 carries I4(3), I4(4) and I4(5), with boxes at columns 2, 10 and 18, eight
            ' columns apart (box plus seven-column label).
            strChk = "□"
            If oldlR.I4(3) = 1 Then strChk = "▣"
            Call .AddSpanCell(147, 2, 1, 1)
            .Cells(147, 2).Value = strChk
            .Cells(147, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(147, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(147, 2).Font = fontNormal
            Call .AddSpanCell(147, 3, 1, 7)
            .Cells(147, 3).Value = "c. 수술 창상"
            .Cells(147, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(147, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(147, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(147, 3).Font = fontNormal

            strChk = "□"
            If oldlR.I4(4) = 1 Then strChk = "▣"
            Call .AddSpanCell(147, 10, 1, 1)
            .Cells(147, 10).Value = strChk
            .Cells(147, 10).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(147, 10).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(147, 10).Font = fontNormal
            Call .AddSpanCell(147, 11, 1, 7)
            .Cells(147, 11).Value = "d. 발의 감염"
            .Cells(147, 11).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(147, 11).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(147, 11).Font = fontNormal

            ' I4(5) is "none applies". As with G1(5), setting it does not clear the other I4
            ' boxes.
            strChk = "□"
            If oldlR.I4(5) = 1 Then strChk = "▣"
            Call .AddSpanCell(147, 18, 1, 1)
            .Cells(147, 18).Value = strChk
            .Cells(147, 18).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(147, 18).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(147, 18).Font = fontNormal
            Call .AddSpanCell(147, 19, 1, 7)
            .Cells(147, 19).Value = "e. 해당사항 없음"
            .Cells(147, 19).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(147, 19).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(147, 19).Font = fontNormal

            ' Treatment question, multi-select over I5(1) to I5(7) on rows 149 to 152. Items d and
            ' e carry separate location boxes from I5_d1, I5_d2, I5_e1 and I5_e2.
            Call .AddSpanCell(148, 1, 1, 48)
            .Cells(148, 1).Value = "5. 피부문제에 대한 처치* (해당 항목에 모두 체크)"
            .Cells(148, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(148, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(148, 1).Font = fontBold

            strChk = "□"
            If oldlR.I5(1) = 1 Then strChk = "▣"
            Call .AddSpanCell(149, 2, 1, 1)
            .Cells(149, 2).Value = strChk
            .Cells(149, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(149, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(149, 2).Font = fontNormal

            ' The first label spans 15 columns so that the I5(2) box lands on column 18. The third
            ' label spans 22 columns, from 27 to 48, because its text is long.
            Call .AddSpanCell(149, 3, 1, 15)
            .Cells(149, 3).Value = "a. 압력을 줄여주는 도구 사용"
            .Cells(149, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(149, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(149, 3).Font = fontNormal

            strChk = "□"
            If oldlR.I5(2) = 1 Then strChk = "▣"
            Call .AddSpanCell(149, 18, 1, 1)
            .Cells(149, 18).Value = strChk
            .Cells(149, 18).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(149, 18).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(149, 18).Font = fontNormal

            Call .AddSpanCell(149, 19, 1, 7)
            .Cells(149, 19).Value = "b. 체위변경"
            .Cells(149, 19).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(149, 19).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(149, 19).Font = fontNormal

            ' I5(3) fills the box at column 26, after the seven-column "b" label that covers 19 to
            ' 25.
            strChk = "□"
            If oldlR.I5(3) = 1 Then strChk = "▣"
            Call .AddSpanCell(149, 26, 1, 1)
            .Cells(149, 26).Value = strChk
            .Cells(149, 26).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(149, 26).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(149, 26).Font = fontNormal
            Call .AddSpanCell(149, 27, 1, 22)
            .Cells(149, 27).Value = "c. 피부문제를 해결하기 위한 영양이나 수분 공급"
            .Cells(149, 27).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(149, 27).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(149, 27).Font = fontNormal

            ' Row 150 repeats row 146's bracketed layout: the box at column 2, the label from 3 to
            ' 17, brackets at 18 and 33, and the location boxes at 25 and 28.
            strChk = "□"
            If oldlR.I5(4) = 1 Then strChk = "▣"
            Call .AddSpanCell(150, 2, 1, 1)
            .Cells(150, 2).Value = strChk
            .Cells(150, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(150, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(150, 2).Font = fontNormal
            Call .AddSpanCell(150, 3, 1, 15)
            .Cells(150, 3).Value = "d. 피부궤양(욕창 및 울혈성궤양 등) 드레싱"
            .Cells(150, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(150, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(150, 3).Font = fontNormal
            Call .AddSpanCell(150, 18, 1, 1)
            .Cells(150, 18).Value = "("
            .Cells(150, 18).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(150, 18).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(150, 18).Font = fontNormal
            Call .AddSpanCell(150, 19, 1, 6)
            .Cells(150, 19).Value = "☞ 드레싱 부위"
            .Cells(150, 19).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(150, 19).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(150, 19).Font = New System.Drawing.Font("돋움", 9, System.Drawing.FontStyle.Underline)

            ' I5_d1 and I5_d2 are tested separately from I5(4), so the location boxes can show
            ' filled even when the "d" box is empty.
            strChk = "□"
            If oldlR.I5_d1 = 1 Then strChk = "▣"
            Call .AddSpanCell(150, 25, 1, 1)
            .Cells(150, 25).Value = strChk
            .Cells(150, 25).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(150, 25).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(150, 25).Font = fontNormal
            Call .AddSpanCell(150, 26, 1, 2)
            .Cells(150, 26).Value = "1. 발"
            .Cells(150, 26).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(150, 26).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(150, 26).Font = fontNormal

            strChk = "□"
            If oldlR.I5_d2 = 1 Then strChk = "▣"
            Call .AddSpanCell(150, 28, 1, 1)
            .Cells(150, 28).Value = strChk
            .Cells(150, 28).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(150, 28).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(150, 28).Font = fontNormal
            Call .AddSpanCell(150, 29, 1, 4)
            .Cells(150, 29).Value = "2. 발 이외"
            .Cells(150, 29).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(150, 29).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(150, 29).Font = fontNormal
            Call .AddSpanCell(150, 33, 1, 1)
            .Cells(150, 33).Value = ")"
            .Cells(150, 33).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(150, 33).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(150, 33).Font = fontNormal

            ' Row 151 has the same layout as row 150, with I5(5) in the main box and I5_e1 and
            ' I5_e2 in the location boxes.
            strChk = "□"
            If oldlR.I5(5) = 1 Then strChk = "▣"
            Call .AddSpanCell(151, 2, 1, 1)
            .Cells(151, 2).Value = strChk
            .Cells(151, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(151, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(151, 2).Font = fontNormal
            Call .AddSpanCell(151, 3, 1, 15)
            .Cells(151, 3).Value = "e. 피부궤양(욕창 및 울혈성궤양 등) 이외의 드레싱"
            .Cells(151, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(151, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(151, 3).Font = fontNormal
            Call .AddSpanCell(151, 18, 1, 1)
            .Cells(151, 18).Value = "("
            .Cells(151, 18).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(151, 18).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(151, 18).Font = fontNormal
            Call .AddSpanCell(151, 19, 1, 6)
            .Cells(151, 19).Value = "☞ 드레싱 부위"
            .Cells(151, 19).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(151, 19).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(151, 19).Font = New System.Drawing.Font("돋움", 9, System.Drawing.FontStyle.Underline)

            strChk = "□"
            If oldlR.I5_e1 = 1 Then strChk = "▣"
            Call .AddSpanCell(151, 25, 1, 1)
            .Cells(151, 25).Value = strChk
            .Cells(151, 25).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(151, 25).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(151, 25).Font = fontNormal
            Call .AddSpanCell(151, 26, 1, 2)
            .Cells(151, 26).Value = "1. 발"
            .Cells(151, 26).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(151, 26).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(151, 26).Font = fontNormal

            strChk = "□"
            If oldlR.I5_e2 = 1 Then strChk = "▣"
            Call .AddSpanCell(151, 28, 1, 1)
            .Cells(151, 28).Value = strChk
            .Cells(151, 28).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(151, 28).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(151, 28).Font = fontNormal
            Call .AddSpanCell(151, 29, 1, 4)
            .Cells(151, 29).Value = "2. 발 이외"
            .Cells(151, 29).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(151, 29).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(151, 29).Font = fontNormal
            Call .AddSpanCell(151, 33, 1, 1)
            .Cells(151, 33).Value = ")"
            .Cells(151, 33).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(151, 33).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(151, 33).Font = fontNormal

            ' Row 152 finishes the list with I5(6) at column 2 and I5(7), "none applies", at
            ' column 10; the second box is not tied to the others.
            strChk = "□"
            If oldlR.I5(6) = 1 Then strChk = "▣"
            Call .AddSpanCell(152, 2, 1, 1)
            .Cells(152, 2).Value = strChk
            .Cells(152, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(152, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(152, 2).Font = fontNormal
            Call .AddSpanCell(152, 3, 1, 7)
            .Cells(152, 3).Value = "f. 수술창상 치료"
            .Cells(152, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(152, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(152, 3).Font = fontNormal

            strChk = "□"
            If oldlR.I5(7) = 1 Then strChk = "▣"
            Call .AddSpanCell(152, 10, 1, 1)
            .Cells(152, 10).Value = strChk
            .Cells(152, 10).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(152, 10).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(152, 10).Font = fontNormal

            Call .AddSpanCell(152, 11, 1, 7)
            .Cells(152, 11).Value = "g. 해당사항 없음"
            .Cells(152, 11).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(152, 11).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(152, 11).Font = fontNormal

            ' Medication section header, using the same two-row pattern and border as the other
            ' section headers.
            Call .AddSpanCell(154, 1, 2, 48)
            .Cells(154, 1).Value = " J. 투 약"
            .Cells(154, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(154, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(154, 1).Font = New System.Drawing.Font("돋움", 11, System.Drawing.FontStyle.Bold)

            Call modComSpread.BorderSet(sprObj.ActiveSheet, 154, 1, 155, 48, Nothing, True, True, True, True)

            Call .AddSpanCell(157, 1, 1, 9)
            .Cells(157, 1).Value = "1. 주사제 투여 횟수*"
            .Cells(157, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(157, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(157, 1).Font = fontBold

            ' J1 is a three-choice question, but its labels are longer, so the boxes sit at
            ' columns 10, 18 and 31 instead of the shared 29, 35 and 39. Codes 0, 1 and 2 each
            ' fill one box; any other value fills none.
            strChk = "□"
            If oldlR.J1 = 0 Then strChk = "▣"
            Call .AddSpanCell(157, 10, 1, 1)
            .Cells(157, 10).Value = strChk
            .Cells(157, 10).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(157, 10).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(157, 10).Font = fontNormal
            Call .AddSpanCell(157, 11, 1, 7)
            .Cells(157, 11).Value = "0. 투여되지 않음"
            .Cells(157, 11).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(157, 11).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(157, 11).Font = fontNormal

            ' J1 code 1 fills the box at column 18. Its label spans 12 columns, from 19 to 30,
            ' which places the last box at 31.
            strChk = "□"
            If oldlR.J1 = 1 Then strChk = "▣"
            Call .AddSpanCell(157, 18, 1, 1)
            .Cells(157, 18).Value = strChk
            .Cells(157, 18).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(157, 18).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(157, 18).Font = fontNormal
            Call .AddSpanCell(157, 19, 1, 12)
            .Cells(157, 19).Value = "1. 투여되었으나 매일은 아님(1-6일)"
            .Cells(157, 19).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(157, 19).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(157, 19).Font = fontNormal

            strChk = "□"
            If oldlR.J1 = 2 Then strChk = "▣"
            Call .AddSpanCell(157, 31, 1, 1)
            .Cells(157, 31).Value = strChk
            .Cells(157, 31).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(157, 31).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(157, 31).Font = fontNormal
            Call .AddSpanCell(157, 32, 1, 12)
            .Cells(157, 32).Value = "2. 매일 투여됨(7일)"
            .Cells(157, 32).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(157, 32).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(157, 32).Font = fontNormal

            ' Header for the last section, drawn the same way as the other section headers.
            Call .AddSpanCell(159, 1, 2, 48)
            .Cells(159, 1).Value = " K. 특수 처치 및 전문재활 치료"
            .Cells(159, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(159, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(159, 1).Font = New System.Drawing.Font("돋움", 11, System.Drawing.FontStyle.Bold)

            Call modComSpread.BorderSet(sprObj.ActiveSheet, 159, 1, 160, 48, Nothing, True, True, True, True)

            Call .AddSpanCell(162, 1, 1, 48)
            .Cells(162, 1).Value = "1. 특수 처치* (해당 항목에 모두 체크)"
            .Cells(162, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(162, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(162, 1).Font = fontBold

            ' K1 is multi-select over twelve elements, five per row on rows 163 and 164 and two on
            ' row 165. Boxes sit at columns 2, 12, 20, 28 and 36; element k goes to row
            ' 163+(k−1)\5. For example, K1(8) is the third box on row 164, at column 20.
            strChk = "□"
            If oldlR.K1(1) = 1 Then strChk = "▣"
            Call .AddSpanCell(163, 2, 1, 1)
            .Cells(163, 2).Value = strChk
            .Cells(163, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(163, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(163, 2).Font = fontNormal
            ' The first label of each K1 row spans nine columns, so the next box falls on column
            ' 12. Later labels span seven, so boxes then step by eight.
            Call .AddSpanCell(163, 3, 1, 9)
            .Cells(163, 3).Value = "a. 정맥주사에 의한 투약"
            .Cells(163, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(163, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(163, 3).Font = fontNormal

            strChk = "□"
            If oldlR.K1(2) = 1 Then strChk = "▣"
            Call .AddSpanCell(163, 12, 1, 1)
            .Cells(163, 12).Value = strChk
            .Cells(163, 12).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(163, 12).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(163, 12).Font = fontNormal
            Call .AddSpanCell(163, 13, 1, 7)
            .Cells(163, 13).Value = "b. 배뇨관련 루 관리"
            .Cells(163, 13).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(163, 13).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(163, 13).Font = fontNormal

            strChk = "□"
            If oldlR.K1(3) = 1 Then strChk = "▣"
            Call .AddSpanCell(163, 20, 1, 1)
            .Cells(163, 20).Value = strChk
            .Cells(163, 20).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(163, 20).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(163, 20).Font = fontNormal
            Call .AddSpanCell(163, 21, 1, 7)
            .Cells(163, 21).Value = "c. 배변관련 루 관리"
            .Cells(163, 21).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(163, 21).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(163, 21).Font = fontNormal

            strChk = "□"
            If oldlR.K1(4) = 1 Then strChk = "▣"
            Call .AddSpanCell(163, 28, 1, 1)
            .Cells(163, 28).Value = strChk
            .Cells(163, 28).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(163, 28).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(163, 28).Font = fontNormal
            Call .AddSpanCell(163, 29, 1, 7)
            .Cells(163, 29).Value = "d. 영양관련 루 관리"
            .Cells(163, 29).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(163, 29).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(163, 29).Font = fontNormal

            strChk = "□"
            If oldlR.K1(5) = 1 Then strChk = "▣"
            Call .AddSpanCell(163, 36, 1, 1)
            .Cells(163, 36).Value = strChk
            .Cells(163, 36).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(163, 36).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(163, 36).Font = fontNormal
            Call .AddSpanCell(163, 37, 1, 7)
            .Cells(163, 37).Value = "e. 산소요법"
            .Cells(163, 37).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(163, 37).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(163, 37).Font = fontNormal

            ' K1(6) starts the second row at column 2, following the same column sequence as row
            ' 163.
            strChk = "□"
            If oldlR.K1(6) = 1 Then strChk = "▣"
            Call .AddSpanCell(164, 2, 1, 1)
            .Cells(164, 2).Value = strChk
            .Cells(164, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(164, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(164, 2).Font = fontNormal
            Call .AddSpanCell(164, 3, 1, 9)
            .Cells(164, 3).Value = "f. 네블라이저 요법"
            .Cells(164, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(164, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(164, 3).Font = fontNormal

            strChk = "□"
            If oldlR.K1(7) = 1 Then strChk = "▣"
            Call .AddSpanCell(164, 12, 1, 1)
            .Cells(164, 12).Value = strChk
            .Cells(164, 12).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(164, 12).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(164, 12).Font = fontNormal
            Call .AddSpanCell(164, 13, 1, 7)
            .Cells(164, 13).Value = "g. 흡인"
            .Cells(164, 13).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(164, 13).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(164, 13).Font = fontNormal

            strChk = "□"
            If oldlR.K1(8) = 1 Then strChk = "▣"
            Call .AddSpanCell(164, 20, 1, 1)
            .Cells(164, 20).Value = strChk
            .Cells(164, 20).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(164, 20).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(164, 20).Font = fontNormal
            Call .AddSpanCell(164, 21, 1, 7)
            .Cells(164, 21).Value = "h. 기관절재관 관리"
            .Cells(164, 21).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(164, 21).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(164, 21).Font = fontNormal

            strChk = "□"
            If oldlR.K1(9) = 1 Then strChk = "▣"
            Call .AddSpanCell(164, 28, 1, 1)
            .Cells(164, 28).Value = strChk
            .Cells(164, 28).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(164, 28).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(164, 28).Font = fontNormal
            Call .AddSpanCell(164, 29, 1, 7)
            .Cells(164, 29).Value = "i. 수혈"
            .Cells(164, 29).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(164, 29).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(164, 29).Font = fontNormal

            strChk = "□"
            If oldlR.K1(10) = 1 Then strChk = "▣"
            Call .AddSpanCell(164, 36, 1, 1)
            .Cells(164, 36).Value = strChk
            .Cells(164, 36).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(164, 36).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(164, 36).Font = fontNormal
            Call .AddSpanCell(164, 37, 1, 7)
            .Cells(164, 37).Value = "j. 인공호흡기"
            .Cells(164, 37).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(164, 37).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(164, 37).Font = fontNormal

            ' K1(11) and K1(12) are the only boxes on row 165. K1(12), "none applies", does not
            ' clear the other eleven when set.
            strChk = "□"
            If oldlR.K1(11) = 1 Then strChk = "▣"
            Call .AddSpanCell(165, 2, 1, 1)
            .Cells(165, 2).Value = strChk
            .Cells(165, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(165, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(165, 2).Font = fontNormal
            Call .AddSpanCell(165, 3, 1, 9)
            .Cells(165, 3).Value = "k. 중심정맥영양"
            .Cells(165, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(165, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(165, 3).Font = fontNormal

            strChk = "□"
            If oldlR.K1(12) = 1 Then strChk = "▣"
            Call .AddSpanCell(165, 12, 1, 1)
            .Cells(165, 12).Value = strChk
            .Cells(165, 12).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(165, 12).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(165, 12).Font = fontNormal
            Call .AddSpanCell(165, 13, 1, 7)
            .Cells(165, 13).Value = "l. 해당사항 없음"
            .Cells(165, 13).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(165, 13).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(165, 13).Font = fontNormal

            ' The title spans columns 1 to 27, column 28 is left blank, and the day count takes
            ' columns 29 and 30.
            Call .AddSpanCell(166, 1, 1, 27)
            .Cells(166, 1).Value = "2. 지난 7일간 전문재활치료를 실시한 날 수 (실시한 날이 없는 경우 '0'을 기재)"
            .Cells(166, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(166, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(166, 1).Font = fontBold

            ' K2 is written as stored, with no formatting or range check, and the unit text "일"
            ' follows at column 31.
            Call .AddSpanCell(166, 29, 1, 2)
            .Cells(166, 29).Value = oldlR.K2
            .Cells(166, 29).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(166, 29).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(166, 29).Font = fontNormal
            Call .AddSpanCell(166, 31, 1, 2)
            .Cells(166, 31).Value = "일"
            .Cells(166, 31).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(166, 31).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(166, 31).Font = fontNormal

            ' The nurse label is right aligned in columns 30 to 34 so that it abuts the recorder
            ' name written from Tester in columns 35 to 39.
            Call .AddSpanCell(169, 30, 1, 5)
            .Cells(169, 30).Value = "작성 간호사 : "
            .Cells(169, 30).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(169, 30).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(169, 30).Font = fontBold
            Call .AddSpanCell(169, 35, 1, 5)
            .Cells(169, 35).Value = oldlR.Tester
            .Cells(169, 35).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(169, 35).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(169, 35).Font = fontNormal
            ' Starts as Nothing and is filled only on the branch where the record has no stored
            ' signature image.
            Dim modimage As System.Drawing.Image = Nothing

            ' The signature cell spans rows 168 and 169 and columns 40 to 42, to the right of the
            ' name. Its cell type is set to imgCell_StretchScale before the image value is
            ' assigned, so that cell type renders the image.
            Call .AddSpanCell(168, 40, 2, 3)
            .Cells(168, 40).CellType = imgCell_StretchScale
            ' A signature image already in the record takes priority. Otherwise SignLoad_member is
            ' called with inUser, an empty string, modimage and the class member DicUserSign. The
            ' cell then gets whatever modimage holds after the call, which stays Nothing if the
            ' call does not set it.
            If oldlR.img_inSign Is Nothing Then
                Call SignLoad_member(oldlR.inUser, "", modimage, DicUserSign)
                .Cells(168, 40).Value = modimage
            Else
                .Cells(168, 40).Value = oldlR.img_inSign
            End If
        End With
    End Sub
End Class
