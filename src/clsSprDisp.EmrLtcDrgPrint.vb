' Lays out the first printed page of a patient assessment form on a FarPoint Spread sheet, writing
' labels, patient values and tick marks cell by cell from one emrLtcDrgListRecord. The single
' method ldlFormDisplayPage1 works down the sheet in a fixed order: a title and header block,
' section A (general items), section B (consciousness), then section C (cognition), which includes
' a 14-row behaviour-frequency grid and the K-MMSE block, and it ends with a page break at row 55.
' Each field merges a block with AddSpanCell and then sets the value, alignment and font on that
' block's top-left cell. Choice fields are drawn as one box glyph per option, and a box is filled
' only when the record's trimmed code equals that option's code. The header line reads
' PatientRecord, and every other value comes from the record passed in.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports pelnodexModCommon
Imports pelnodexModComSpread
Imports pelnodexModels

Partial Public Class clsSprDisp
    ''' <summary>
    ''' All row and column numbers below are absolute sheet coordinates. The spans, the Cells writes
    ''' and the BorderSet rectangles must agree, so moving a field means updating all three
    ''' together. Column 0 is never written: every block starts at column 1 or later, and full-width
    ''' blocks span 48 columns, so they end at column 48. The method only adds content and
    ''' formatting. It clears nothing, so it expects the sheet it draws on to be laid out only by
    ''' this method.
    ''' </summary>
    Private Sub ldlFormDisplayPage1(sprObj As FpSpread, oldlR As emrLtcDrgListRecord)

        ' intRow and intCol are used only by the behaviour-frequency loop near the end. intCol
        ' there is a running item counter used as an index into SectionC5Texts, not a sheet
        ' column.
        Dim intRow As Integer
        Dim intCol As Integer

        ' strKm holds the box glyph for the option currently being drawn. It is reset to the empty
        ' box before every option, so a filled box never carries over from the previous option.
        Dim strKm As String

        ' Bold 9pt font used for question labels and for the √ marks in the behaviour grid.
        ' Section headers and the title build their own larger fonts instead.
        Dim MyFont_Malung1_6 As Font = New Font("돋움", 9.0!, FontStyle.Bold)
        ' Regular 9pt font used for option texts, box glyphs and data values such as names and
        ' dates.
        Dim MyFont_Malung1_5 As Font = New Font("돋움", 9.0!, FontStyle.Regular)
        ' Every unqualified .Cells, .AddSpanCell and .Rows call in this block writes to
        ' sprObj.ActiveSheet, so the form lands on whichever sheet is active at call time. The
        ' AddSpanSet and BorderSet helpers are handed that same sheet explicitly.
        With sprObj.ActiveSheet

            ' The title merges rows 0–1 and columns 1–48. That is the same width as every other
            ' full-width block, so the centred title sits over the whole form.
            .AddSpanCell(0, 1, 2, 48)
            .Cells(0, 1).Value = "환 자 평 가 표"
            .Cells(0, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(0, 1).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(0, 1).Font = New System.Drawing.Font("돋움", 24.0!, CType(FontStyle.Bold Or FontStyle.Underline, FontStyle))

            ' Header row 2 places the chart number and Yuhyung, joined by a hyphen, at column 1,
            ' the room label at column 7 and the formatted bsCode at column 10. The chart number
            ' and bsCode come from PatientRecord rather than from oldlR, so the header shows
            ' whatever PatientRecord holds when this runs.
            AddSpanSet(sprObj.ActiveSheet, 2, 1, 1, 5, PatientRecord.Chart + "-" + oldlR.Yuhyung, Nothing,
                       CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 2, 7, 1, 3, "병실 :", Nothing,
                       CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' bsCode goes through vbFormat with a 3-4-2 digit mask, and the result is converted to
            ' String before it is handed to AddSpanSet.
            AddSpanSet(sprObj.ActiveSheet, 2, 10, 1, 5, CType(vbFormat(PatientRecord.bsCode, "000-0000-00"), String),
                       Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            .AddSpanCell(3, 1, 1, 48)
            ' The asterisk note on row 3 applies to the labels marked with '*' further down: blood
            ' pressure (A9), coma and delirium (B1, B2), behaviour frequency (C5) and K-MMSE (C6).
            .Cells(3, 1).Value = " '*' 표시가 있는 항목은 반드시 의무기록에 근거하여 기재"
            .Cells(3, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(3, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(3, 1).Font = MyFont_Malung1_5

            ' Each section header uses the same pattern: a two-row, full-width merged block in
            ' 11pt bold, followed by a BorderSet over exactly that rectangle (rows 4–5, columns
            ' 1–48 here). Sections B and C repeat it at rows 18–19 and 26–27. If a header moves,
            ' its BorderSet range has to move with it.
            .AddSpanCell(4, 1, 2, 48)
            .Cells(4, 1).Value = " A. 일 반 사 항"
            .Cells(4, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(4, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(4, 1).Font = New System.Drawing.Font("돋움", 11.0!, FontStyle.Bold)

            ' The border style value 6 and black colour passed here are reused unchanged for every
            ' boxed area in this method. All four flags are True for the section boxes.
            Call BorderSet(sprObj.ActiveSheet, 4, 1, 5, 48, New ComplexBorderSide(CType(6, ComplexBorderSideStyle), Color.Black), True, True, True, True)

            '1열
            .AddSpanCell(7, 1, 1, 5)
            ' Row 7 places items 1–4 side by side: name label in columns 1–5 and name in 6–11,
            ' ID-number label in 12–17 and number in 18–25, admission label in 26–29 and date in
            ' 30–35, start-date label in 37–41 and date in 42–47. Column 36 is left empty as a
            ' gap.
            .Cells(7, 1).Value = "1. 환자성명 :"
            .Cells(7, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(7, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(7, 1).Font = MyFont_Malung1_6

            .AddSpanCell(7, 6, 1, 6)
            ' Trim removes any padding stored around the name so the left-aligned text starts at
            ' the cell edge.
            .Cells(7, 6).Value = Trim(oldlR.Suname)
            .Cells(7, 6).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(7, 6).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(7, 6).Font = MyFont_Malung1_5

            .AddSpanCell(7, 12, 1, 6)
            .Cells(7, 12).Value = "2. 주민등록번호 :"
            .Cells(7, 12).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(7, 12).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(7, 12).Font = MyFont_Malung1_6

            .AddSpanCell(7, 18, 1, 8)
            ' Jumin is passed to vbFormat with a 6-7 digit mask. Unlike bsCode in the header, the
            ' result is assigned to Value without an explicit conversion.
            .Cells(7, 18).Value = vbFormat(oldlR.Jumin, "000000-0000000")
            .Cells(7, 18).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(7, 18).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(7, 18).Font = MyFont_Malung1_5


            .AddSpanCell(7, 26, 1, 4)
            .Cells(7, 26).Value = "3. 입원일 :"
            .Cells(7, 26).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(7, 26).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(7, 26).Font = MyFont_Malung1_6

            .AddSpanCell(7, 30, 1, 6)
            ' The admission-date label is filled from Etc2. Every date field in this method (Etc2,
            ' Startymd, Ymd, C6_b2) uses the same year/month/day mask string.
            .Cells(7, 30).Value = vbFormat(oldlR.Etc2, "0000년 00월 00일")
            .Cells(7, 30).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(7, 30).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(7, 30).Font = MyFont_Malung1_5

            .AddSpanCell(7, 37, 1, 5)
            .Cells(7, 37).Value = "4. 요양개시일 :"
            .Cells(7, 37).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(7, 37).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(7, 37).Font = MyFont_Malung1_6

            .AddSpanCell(7, 42, 1, 6)
            .Cells(7, 42).Value = vbFormat(oldlR.Startymd, "0000년 00월 00일")
            .Cells(7, 42).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(7, 42).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(7, 42).Font = MyFont_Malung1_5


            '2줄
            .AddSpanCell(8, 1, 1, 5)
            ' Item 5 (Gubun) has three options with codes "1", "2" and "3". Their boxes sit at
            ' columns 7, 14 and 25, and each option text starts in the column right after its box.
            .Cells(8, 1).Value = "5. 평가구분 :"
            .Cells(8, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(8, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(8, 1).Font = MyFont_Malung1_6

            ' This is the pattern every choice field below follows. strKm starts as the empty box
            ' and becomes the filled box only when the trimmed field equals this option's literal
            ' code. The codes within a field are distinct, so at most one box per field is filled.
            ' A blank or unexpected value leaves every box in that field empty; for example, Gubun
            ' "4" fills none of these three.
            strKm = "□"
            ' The comparison is on text after Trim, so " 1" matches "1" but "01" does not. Stored
            ' codes have to be the bare digit for a box to fill.
            If Trim(oldlR.Gubun) = "1" Then strKm = "▣"
            .AddSpanCell(8, 7, 1, 1)
            .Cells(8, 7).Value = strKm
            .Cells(8, 7).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(8, 7).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(8, 7).Font = MyFont_Malung1_5

            .AddSpanCell(8, 8, 1, 5)
            .Cells(8, 8).Value = "1. 입원평가"
            .Cells(8, 8).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(8, 8).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(8, 8).Font = MyFont_Malung1_5

            strKm = "□"
            ' Same comparison as the first option, now against code "2". The earlier reset of
            ' strKm ensures a "1" answer does not also fill this box.
            If Trim(oldlR.Gubun) = "2" Then strKm = "▣"
            .AddSpanCell(8, 14, 1, 1)
            .Cells(8, 14).Value = strKm
            .Cells(8, 14).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(8, 14).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(8, 14).Font = MyFont_Malung1_5

            .AddSpanCell(8, 15, 1, 9)
            .Cells(8, 15).Value = "2. 계속 입원 중인 환자 평가"
            .Cells(8, 15).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(8, 15).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(8, 15).Font = MyFont_Malung1_5

            strKm = "□"
            If Trim(oldlR.Gubun) = "3" Then strKm = "▣"
            .AddSpanCell(8, 25, 1, 1)
            .Cells(8, 25).Value = strKm
            .Cells(8, 25).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(8, 25).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(8, 25).Font = MyFont_Malung1_5

            .AddSpanCell(8, 26, 1, 13)
            .Cells(8, 26).Value = "3. 이전 환자평가표를 적용하는 경우"
            .Cells(8, 26).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(8, 26).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(8, 26).Font = MyFont_Malung1_5

            '3줄
            .AddSpanCell(9, 1, 1, 5)
            ' Item 6 shows the form date Ymd in columns 6–12, using the same date mask as the
            ' row-7 dates.
            .Cells(9, 1).Value = "6. 작성일 :"
            .Cells(9, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(9, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(9, 1).Font = MyFont_Malung1_6

            .AddSpanCell(9, 6, 1, 7)
            .Cells(9, 6).Value = vbFormat(oldlR.Ymd, "0000년 00월 00일")
            .Cells(9, 6).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(9, 6).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(9, 6).Font = MyFont_Malung1_5

            '4줄
            .AddSpanCell(10, 1, 1, 48)
            ' The label restricts item 7 to admission assessments. The code still draws the Stay
            ' boxes whatever Gubun holds, so that condition is printed guidance only and nothing
            ' here blanks the field.
            .Cells(10, 1).Value = "7. 입원 1개월전에 주로 살던 곳 ( 5. 평가구분중 입원 평가인 경우만 체크 )"
            .Cells(10, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(10, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(10, 1).Font = MyFont_Malung1_6

            strKm = "□"
            If Trim(oldlR.Stay) = "1" Then strKm = "▣"
            ' Stay codes 1–7 are split over two rows. Row 11 holds two long options in a
            ' half-and-half split: box 2 with text in columns 3–24, and box 25 with text in 26–47.
            ' Row 12 holds five shorter options with boxes at columns 2, 11, 18, 25 and 35.
            .AddSpanCell(11, 2, 1, 1)
            .Cells(11, 2).Value = strKm
            .Cells(11, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(11, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(11, 2).Font = MyFont_Malung1_5

            .AddSpanCell(11, 3, 1, 22)
            .Cells(11, 3).Value = "1. 집에거주(재가장기요양서비스/가정간호/방문간호를 받으면서)"
            .Cells(11, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(11, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(11, 3).Font = MyFont_Malung1_5

            strKm = "□"
            If Trim(oldlR.Stay) = "2" Then strKm = "▣"
            .AddSpanCell(11, 25, 1, 1)
            .Cells(11, 25).Value = strKm
            .Cells(11, 25).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(11, 25).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(11, 25).Font = MyFont_Malung1_5

            ' The second long option mirrors the first one column 23 places to the right, so the
            ' two texts share the 48-column width evenly.
            .AddSpanCell(11, 26, 1, 22)
            .Cells(11, 26).Value = "2. 집에거주(재가장기요양서비스/가정간호/방문간호를 받지 않으면서)"
            .Cells(11, 26).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(11, 26).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(11, 26).Font = MyFont_Malung1_5

            strKm = "□"
            If Trim(oldlR.Stay) = "3" Then strKm = "▣"
            ' Options 3–7 start a new row because the row-11 texts already fill columns 3–47.
            .AddSpanCell(12, 2, 1, 1)
            .Cells(12, 2).Value = strKm
            .Cells(12, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(12, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(12, 2).Font = MyFont_Malung1_5

            .AddSpanCell(12, 3, 1, 8)
            .Cells(12, 3).Value = "3. 요양시설/그룹홈"
            .Cells(12, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(12, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(12, 3).Font = MyFont_Malung1_5

            strKm = "□"
            If Trim(oldlR.Stay) = "4" Then strKm = "▣"
            .AddSpanCell(12, 11, 1, 1)
            .Cells(12, 11).Value = strKm
            .Cells(12, 11).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(12, 11).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(12, 11).Font = MyFont_Malung1_5

            .AddSpanCell(12, 12, 1, 6)
            .Cells(12, 12).Value = "4. 급성기 병원"
            .Cells(12, 12).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(12, 12).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(12, 12).Font = MyFont_Malung1_5

            strKm = "□"
            If Trim(oldlR.Stay) = "5" Then strKm = "▣"
            .AddSpanCell(12, 18, 1, 1)
            .Cells(12, 18).Value = strKm
            .Cells(12, 18).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(12, 18).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(12, 18).Font = MyFont_Malung1_5

            .AddSpanCell(12, 19, 1, 6)
            .Cells(12, 19).Value = "5. 요양병원"
            .Cells(12, 19).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(12, 19).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(12, 19).Font = MyFont_Malung1_5

            strKm = "□"
            If Trim(oldlR.Stay) = "6" Then strKm = "▣"
            .AddSpanCell(12, 25, 1, 1)
            .Cells(12, 25).Value = strKm
            .Cells(12, 25).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(12, 25).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(12, 25).Font = MyFont_Malung1_5

            .AddSpanCell(12, 26, 1, 9)
            .Cells(12, 26).Value = "6. 정신병원/정신시설"
            .Cells(12, 26).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(12, 26).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(12, 26).Font = MyFont_Malung1_5

            strKm = "□"
            If Trim(oldlR.Stay) = "7" Then strKm = "▣"
            .AddSpanCell(12, 35, 1, 1)
            .Cells(12, 35).Value = strKm
            .Cells(12, 35).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(12, 35).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(12, 35).Font = MyFont_Malung1_5

            .AddSpanCell(12, 36, 1, 5)
            .Cells(12, 36).Value = "7. 기타"
            .Cells(12, 36).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(12, 36).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(12, 36).Font = MyFont_Malung1_5

            '5줄
            .AddSpanCell(13, 1, 1, 48)
            ' Item 8 (Career) has the same admission-only note as item 7, and it is likewise not
            ' enforced. Its six codes, "1" to "6", sit on row 14 with boxes at columns 2, 7, 13,
            ' 19, 25 and 33.
            .Cells(13, 1).Value = "8. 교육수준 ( 5. 평가구분중 입원 평가인 경우만 체크 )"
            .Cells(13, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(13, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(13, 1).Font = MyFont_Malung1_6

            strKm = "□"
            If Trim(oldlR.Career) = "1" Then strKm = "▣"
            .AddSpanCell(14, 2, 1, 1)
            .Cells(14, 2).Value = strKm
            .Cells(14, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(14, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(14, 2).Font = MyFont_Malung1_5

            .AddSpanCell(14, 3, 1, 4)
            .Cells(14, 3).Value = "1. 무학"
            .Cells(14, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(14, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(14, 3).Font = MyFont_Malung1_5

            strKm = "□"
            If Trim(oldlR.Career) = "2" Then strKm = "▣"
            .AddSpanCell(14, 7, 1, 1)
            .Cells(14, 7).Value = strKm
            .Cells(14, 7).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(14, 7).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(14, 7).Font = MyFont_Malung1_5

            .AddSpanCell(14, 8, 1, 5)
            .Cells(14, 8).Value = "2. 초졸(퇴)"
            .Cells(14, 8).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(14, 8).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(14, 8).Font = MyFont_Malung1_5

            strKm = "□"
            If Trim(oldlR.Career) = "3" Then strKm = "▣"
            .AddSpanCell(14, 13, 1, 1)
            .Cells(14, 13).Value = strKm
            .Cells(14, 13).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(14, 13).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(14, 13).Font = MyFont_Malung1_5

            .AddSpanCell(14, 14, 1, 5)
            .Cells(14, 14).Value = "3. 중졸(퇴)"
            .Cells(14, 14).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(14, 14).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(14, 14).Font = MyFont_Malung1_5

            strKm = "□"
            If Trim(oldlR.Career) = "4" Then strKm = "▣"
            .AddSpanCell(14, 19, 1, 1)
            .Cells(14, 19).Value = strKm
            .Cells(14, 19).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(14, 19).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(14, 19).Font = MyFont_Malung1_5

            .AddSpanCell(14, 20, 1, 5)
            .Cells(14, 20).Value = "4. 고졸(퇴)"
            .Cells(14, 20).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(14, 20).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(14, 20).Font = MyFont_Malung1_5

            strKm = "□"
            If Trim(oldlR.Career) = "5" Then strKm = "▣"
            .AddSpanCell(14, 25, 1, 1)
            .Cells(14, 25).Value = strKm
            .Cells(14, 25).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(14, 25).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(14, 25).Font = MyFont_Malung1_5

            .AddSpanCell(14, 26, 1, 7)
            .Cells(14, 26).Value = "5. 대졸(퇴) 이상"
            .Cells(14, 26).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(14, 26).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(14, 26).Font = MyFont_Malung1_5

            strKm = "□"
            ' Code "6" is the last Career option. Any value beyond it leaves the whole row of
            ' boxes empty.
            If Trim(oldlR.Career) = "6" Then strKm = "▣"
            .AddSpanCell(14, 33, 1, 1)
            .Cells(14, 33).Value = strKm
            .Cells(14, 33).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(14, 33).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(14, 33).Font = MyFont_Malung1_5

            .AddSpanCell(14, 34, 1, 7)
            .Cells(14, 34).Value = "6. 확인불가"
            .Cells(14, 34).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(14, 34).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(14, 34).Font = MyFont_Malung1_5

            '6줄
            .Rows(15).Height = 0

            '9. 혈압* :         ( /          mmHg)
            .AddSpanCell(16, 1, 1, 4)
            ' Row 15 was given zero height just above, so nothing placed there would print. Blood
            ' pressure therefore starts on row 16.
            .Cells(16, 1).Value = "9. 혈압* :"
            .Cells(16, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(16, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(16, 1).Font = MyFont_Malung1_6

            .AddSpanCell(16, 5, 1, 1)
            .Cells(16, 5).Value = "("
            .Cells(16, 5).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(16, 5).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(16, 5).Font = MyFont_Malung1_5


            .AddSpanCell(16, 6, 1, 2)
            ' BPHigh and BPLow are converted to text and trimmed before display. The layout is "("
            ' in column 5, systolic in 6–7, "/" in 8, diastolic in 9–10, ")" in 11 and "mmHg" in
            ' 12–14, so each value has a two-column slot.
            .Cells(16, 6).Value = Trim(CType(oldlR.BPHigh, String))
            .Cells(16, 6).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(16, 6).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(16, 6).Font = MyFont_Malung1_5

            .AddSpanCell(16, 8, 1, 1)
            .Cells(16, 8).Value = "/"
            .Cells(16, 8).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(16, 8).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(16, 8).Font = MyFont_Malung1_5

            .AddSpanCell(16, 9, 1, 2)
            ' The diastolic value uses the same conversion as the systolic one, so both slots
            ' behave alike for empty or numeric values.
            .Cells(16, 9).Value = Trim(CType(oldlR.BPLow, String))
            .Cells(16, 9).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(16, 9).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(16, 9).Font = MyFont_Malung1_5


            .AddSpanCell(16, 11, 1, 1)
            .Cells(16, 11).Value = ")"
            .Cells(16, 11).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(16, 11).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(16, 11).Font = MyFont_Malung1_5

            .AddSpanCell(16, 12, 1, 3)
            .Cells(16, 12).Value = "mmHg"
            .Cells(16, 12).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(16, 12).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(16, 12).Font = MyFont_Malung1_5


            '(빈줄)
            .AddSpanCell(18, 1, 2, 48)
            ' Row 17 stays blank between A and B. The B header occupies rows 18–19 and is boxed by
            ' the BorderSet that follows.
            .Cells(18, 1).Value = "B. 의 식 상 태"
            .Cells(18, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(18, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(18, 1).Font = New System.Drawing.Font("돋움", 11.0!, FontStyle.Bold)
            Call BorderSet(sprObj.ActiveSheet, 18, 1, 19, 48, New ComplexBorderSide(CType(6, ComplexBorderSideStyle), Color.Black), True, True, True, True)

            '1. 혼수* :
            .AddSpanCell(21, 1, 1, 4)
            ' B1 uses SectionB1Value, which is converted to String before Trim. The check
            ' therefore compares text "0" and "1", unlike the other fields here, which are trimmed
            ' directly.
            .Cells(21, 1).Value = "1. 혼수*"
            .Cells(21, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(21, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(21, 1).Font = MyFont_Malung1_6

            strKm = "□"
            If Trim(CType(oldlR.SectionB1Value, String)) = "0" Then strKm = "▣"
            .AddSpanCell(21, 5, 1, 1)
            .Cells(21, 5).Value = strKm
            .Cells(21, 5).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(21, 5).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(21, 5).Font = MyFont_Malung1_5

            .AddSpanCell(21, 6, 1, 5)
            .Cells(21, 6).Value = "0. 아니오"
            .Cells(21, 6).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(21, 6).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(21, 6).Font = MyFont_Malung1_5

            strKm = "□"
            If Trim(CType(oldlR.SectionB1Value, String)) = "1" Then strKm = "▣"
            .AddSpanCell(21, 11, 1, 1)
            .Cells(21, 11).Value = strKm
            .Cells(21, 11).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(21, 11).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(21, 11).Font = MyFont_Malung1_5

            .AddSpanCell(21, 12, 1, 3)
            .Cells(21, 12).Value = "1. 예"
            .Cells(21, 12).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(21, 12).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(21, 12).Font = MyFont_Malung1_5

            .AddSpanCell(21, 15, 1, 20)
            ' The skip instruction is printed text only. The rest of this method still draws
            ' sections B2 and C from the record whatever SectionB1Value holds.
            .Cells(21, 15).Value = "(☞ '예'라고 답한경우 'D. 신체적 기능영역'으로 넘어감)"
            .Cells(21, 15).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(21, 15).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(21, 15).Font = MyFont_Malung1_5

            '2. 섬망* :
            .AddSpanCell(22, 1, 1, 4)
            ' The B2 label sits alone on row 22, and its options use rows 23–24. Options 0 and 1
            ' share row 23 in the usual half-and-half split. Option 2 gets row 24 with a 40-column
            ' span, columns 3–42, because its text is longer.
            .Cells(22, 1).Value = "2. 섬망*"
            .Cells(22, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(22, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(22, 1).Font = MyFont_Malung1_6

            strKm = "□"
            ' SectionB2Text is compared without a String conversion, unlike SectionB1Value, and is
            ' trimmed directly like the other text fields.
            If Trim(oldlR.SectionB2Text) = "0" Then strKm = "▣"
            .AddSpanCell(23, 2, 1, 1)
            .Cells(23, 2).Value = strKm
            .Cells(23, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(23, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(23, 2).Font = MyFont_Malung1_5

            .AddSpanCell(23, 3, 1, 22)
            .Cells(23, 3).Value = "0. 섬망의 증상이 전혀 나타나지 않음"
            .Cells(23, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(23, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(23, 3).Font = MyFont_Malung1_5

            strKm = "□"
            If Trim(oldlR.SectionB2Text) = "1" Then strKm = "▣"
            .AddSpanCell(23, 25, 1, 1)
            .Cells(23, 25).Value = strKm
            .Cells(23, 25).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(23, 25).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(23, 25).Font = MyFont_Malung1_5

            .AddSpanCell(23, 26, 1, 22)
            .Cells(23, 26).Value = "1. 섬망의 증상이 있으나, 지난 7일 이전에 발생"
            .Cells(23, 26).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(23, 26).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(23, 26).Font = MyFont_Malung1_5

            strKm = "□"
            If Trim(oldlR.SectionB2Text) = "2" Then strKm = "▣"
            .AddSpanCell(24, 2, 1, 1)
            .Cells(24, 2).Value = strKm
            .Cells(24, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(24, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(24, 2).Font = MyFont_Malung1_5

            .AddSpanCell(24, 3, 1, 40)
            .Cells(24, 3).Value = "2. 섬망의 증상이 있으나, 지난 7일 이내에 발생하였거나 악화되고 있음"
            .Cells(24, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(24, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(24, 3).Font = MyFont_Malung1_5

            '(빈줄)
            .AddSpanCell(26, 1, 2, 48)
            ' The C header occupies rows 26–27 after a blank row 25, and row 28 is left blank
            ' before the first C item.
            .Cells(26, 1).Value = " C. 인 지 기 능"
            .Cells(26, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(26, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(26, 1).Font = New System.Drawing.Font("돋움", 11.0!, FontStyle.Bold)
            Call BorderSet(sprObj.ActiveSheet, 26, 1, 27, 48, New ComplexBorderSide(CType(6, ComplexBorderSideStyle), Color.Black), True, True, True, True)

            '1. 단기기억력   
            .AddSpanCell(29, 1, 1, 6)
            ' C1 puts its label and all three options on row 29, with boxes at columns 7, 12 and
            ' 18. Column 11 is left empty between the "0" text (columns 8–10) and the next box.
            .Cells(29, 1).Value = "1. 단기기억력"
            .Cells(29, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(29, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(29, 1).Font = MyFont_Malung1_6


            strKm = "□"
            If Trim(oldlR.SectionC1Text) = "0" Then strKm = "▣"
            .AddSpanCell(29, 7, 1, 1)
            .Cells(29, 7).Value = strKm
            .Cells(29, 7).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(29, 7).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(29, 7).Font = MyFont_Malung1_5

            .AddSpanCell(29, 8, 1, 3)
            .Cells(29, 8).Value = "0. 정상"
            .Cells(29, 8).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(29, 8).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(29, 8).Font = MyFont_Malung1_5

            strKm = "□"
            If Trim(oldlR.SectionC1Text) = "1" Then strKm = "▣"
            .AddSpanCell(29, 12, 1, 1)
            .Cells(29, 12).Value = strKm
            .Cells(29, 12).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(29, 12).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(29, 12).Font = MyFont_Malung1_5

            .AddSpanCell(29, 13, 1, 5)
            .Cells(29, 13).Value = "1. 이상있음"
            .Cells(29, 13).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(29, 13).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(29, 13).Font = MyFont_Malung1_5

            strKm = "□"
            If Trim(oldlR.SectionC1Text) = "2" Then strKm = "▣"
            .AddSpanCell(29, 18, 1, 1)
            .Cells(29, 18).Value = strKm
            .Cells(29, 18).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(29, 18).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(29, 18).Font = MyFont_Malung1_5

            .AddSpanCell(29, 19, 1, 5)
            .Cells(29, 19).Value = "2. 확인불가"
            .Cells(29, 19).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(29, 19).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(29, 19).Font = MyFont_Malung1_5

            '2. 일상 생활사에 관해 의사결정을 할 수 있는 인식기술
            .AddSpanCell(30, 1, 1, 48)
            ' C2's label spans the full width of row 30, and its four options (codes 0–3) fill
            ' rows 31–32 in the same two-per-row split used for item 7: boxes at columns 2 and 25.
            .Cells(30, 1).Value = "2. 일상 생활사에 관해 의사결정을 할 수 있는 인식기술"
            .Cells(30, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(30, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(30, 1).Font = MyFont_Malung1_6

            strKm = "□"
            If Trim(oldlR.SectionC2Text) = "0" Then strKm = "▣"
            .AddSpanCell(31, 2, 1, 1)
            .Cells(31, 2).Value = strKm
            .Cells(31, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(31, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(31, 2).Font = MyFont_Malung1_5

            .AddSpanCell(31, 3, 1, 22)
            .Cells(31, 3).Value = "0. 스스로 일관성 있고 합리적인 의사결정을 함"
            .Cells(31, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(31, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(31, 3).Font = MyFont_Malung1_5

            strKm = "□"
            If Trim(oldlR.SectionC2Text) = "1" Then strKm = "▣"
            .AddSpanCell(31, 25, 1, 1)
            .Cells(31, 25).Value = strKm
            .Cells(31, 25).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(31, 25).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(31, 25).Font = MyFont_Malung1_5

            .AddSpanCell(31, 26, 1, 22)
            .Cells(31, 26).Value = "1. 새로운 상황에서만 의사결정의 어려움이 있음"
            .Cells(31, 26).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(31, 26).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(31, 26).Font = MyFont_Malung1_5

            strKm = "□"
            If Trim(oldlR.SectionC2Text) = "2" Then strKm = "▣"
            .AddSpanCell(32, 2, 1, 1)
            .Cells(32, 2).Value = strKm
            .Cells(32, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(32, 2).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(32, 2).Font = MyFont_Malung1_5

            .AddSpanCell(32, 3, 1, 22)
            .Cells(32, 3).Value = "2. 인식기술이 다소 손상됨"
            .Cells(32, 3).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(32, 3).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(32, 3).Font = MyFont_Malung1_5

            strKm = "□"
            If Trim(oldlR.SectionC2Text) = "3" Then strKm = "▣"
            .AddSpanCell(32, 25, 1, 1)
            .Cells(32, 25).Value = strKm
            .Cells(32, 25).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(32, 25).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(32, 25).Font = MyFont_Malung1_5

            .AddSpanCell(32, 26, 1, 22)
            .Cells(32, 26).Value = "3. 인식기술이 심하게 손상됨"
            .Cells(32, 26).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(32, 26).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(32, 26).Font = MyFont_Malung1_5

            '(ㄴ)3. 이해시키는 능력
            .AddSpanCell(33, 1, 1, 8)
            ' C3 fits on row 33: label in columns 1–8 and codes 0–3 with boxes at columns 9, 15,
            ' 23 and 31. The last option text runs to column 42.
            .Cells(33, 1).Value = "3. 이해시키는 능력"
            .Cells(33, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(33, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(33, 1).Font = MyFont_Malung1_6

            strKm = "□"
            If Trim(oldlR.SectionC3Text) = "0" Then strKm = "▣"
            .AddSpanCell(33, 9, 1, 1)
            .Cells(33, 9).Value = strKm
            .Cells(33, 9).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(33, 9).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(33, 9).Font = MyFont_Malung1_5

            .AddSpanCell(33, 10, 1, 5)
            .Cells(33, 10).Value = "0. 이해시킴"
            .Cells(33, 10).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(33, 10).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(33, 10).Font = MyFont_Malung1_5

            strKm = "□"
            If Trim(oldlR.SectionC3Text) = "1" Then strKm = "▣"
            .AddSpanCell(33, 15, 1, 1)
            .Cells(33, 15).Value = strKm
            .Cells(33, 15).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(33, 15).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(33, 15).Font = MyFont_Malung1_5

            .AddSpanCell(33, 16, 1, 7)
            .Cells(33, 16).Value = "1. 대부분 이해시킴"
            .Cells(33, 16).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(33, 16).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(33, 16).Font = MyFont_Malung1_5

            strKm = "□"
            If Trim(oldlR.SectionC3Text) = "2" Then strKm = "▣"
            .AddSpanCell(33, 23, 1, 1)
            .Cells(33, 23).Value = strKm
            .Cells(33, 23).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(33, 23).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(33, 23).Font = MyFont_Malung1_5

            .AddSpanCell(33, 24, 1, 7)
            .Cells(33, 24).Value = "2. 가끔 이해시킴"
            .Cells(33, 24).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(33, 24).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(33, 24).Font = MyFont_Malung1_5

            strKm = "□"
            If Trim(oldlR.SectionC3Text) = "3" Then strKm = "▣"
            .AddSpanCell(33, 31, 1, 1)
            .Cells(33, 31).Value = strKm
            .Cells(33, 31).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(33, 31).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(33, 31).Font = MyFont_Malung1_5

            .AddSpanCell(33, 32, 1, 11)
            .Cells(33, 32).Value = "3. 거의/전혀 이해시키지 못함"
            .Cells(33, 32).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(33, 32).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(33, 32).Font = MyFont_Malung1_5

            '4. 말로 의사표현을 할 수 있음
            .AddSpanCell(34, 1, 1, 12)
            ' In C4, code "0" is the "no" answer and code "1" is "yes". Their boxes are at columns
            ' 13 and 19, after a 12-column label.
            .Cells(34, 1).Value = "4. 말로 의사표현을 할 수 있음"
            .Cells(34, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(34, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(34, 1).Font = MyFont_Malung1_6

            strKm = "□"
            If Trim(oldlR.SectionC4Text) = "0" Then strKm = "▣"
            .AddSpanCell(34, 13, 1, 1)
            .Cells(34, 13).Value = strKm
            .Cells(34, 13).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(34, 13).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(34, 13).Font = MyFont_Malung1_5

            .AddSpanCell(34, 14, 1, 5)
            .Cells(34, 14).Value = "0. 아니오"
            .Cells(34, 14).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(34, 14).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(34, 14).Font = MyFont_Malung1_5

            strKm = "□"
            If Trim(oldlR.SectionC4Text) = "1" Then strKm = "▣"
            .AddSpanCell(34, 19, 1, 1)
            .Cells(34, 19).Value = strKm
            .Cells(34, 19).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(34, 19).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(34, 19).Font = MyFont_Malung1_5

            .AddSpanCell(34, 20, 1, 3)
            .Cells(34, 20).Value = "1. 예"
            .Cells(34, 20).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(34, 20).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(34, 20).Font = MyFont_Malung1_5

            '(빈줄)
            '5. 행동증상(문제행동)의 빈도* (해당칸에 '√' 표시)
            .AddSpanCell(35, 1, 1, 48)
            ' The C5 label on row 35 introduces the frequency grid. Here answers are shown as √
            ' marks in grid columns rather than box glyphs.
            .Cells(35, 1).Value = "5. 행동증상(문제행동)의 빈도* (해당칸에 '√' 표시)"
            .Cells(35, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(35, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(35, 1).Font = MyFont_Malung1_6
            ' The grid's header row is made taller (30) than the surrounding rows so the column
            ' titles stand out.
            .Rows(36).Height = 30

            .AddSpanCell(36, 1, 1, 14)
            ' The grid has five column bands: item label in 1–14, then four 4-column frequency
            ' bands, 15–18, 19–22, 23–26 and 27–30. The loop's AddSpanCell calls and the border
            ' columns 14, 18, 22 and 26 depend on exactly these widths.
            .Cells(36, 1).Value = "항 목"
            .Cells(36, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(36, 1).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(36, 1).Font = MyFont_Malung1_5

            .AddSpanCell(36, 15, 1, 4)
            .Cells(36, 15).Value = "없 음"
            .Cells(36, 15).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(36, 15).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(36, 15).Font = MyFont_Malung1_5

            .AddSpanCell(36, 19, 1, 4)
            .Cells(36, 19).Value = "가 끔"
            .Cells(36, 19).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(36, 19).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(36, 19).Font = MyFont_Malung1_5

            .AddSpanCell(36, 23, 1, 4)
            .Cells(36, 23).Value = "자 주"
            .Cells(36, 23).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(36, 23).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(36, 23).Font = MyFont_Malung1_5


            .AddSpanCell(36, 27, 1, 4)
            .Cells(36, 27).Value = "매우자주"
            .Cells(36, 27).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(36, 27).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(36, 27).Font = MyFont_Malung1_5

            '(1행)a. 망상
            .AddSpanCell(37, 1, 1, 14)
            ' Items a–n fill rows 37–50, one per row, in letter order. The loop below maps rows to
            ' SectionC5Texts purely by position, so reordering these labels without reordering the
            ' data would tick the wrong items.
            .Cells(37, 1).Value = " a. 망상"
            .Cells(37, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(37, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(37, 1).Font = MyFont_Malung1_5
            ' Six items are drawn in red: a, b, c, h, m and n. The others keep the default text
            ' colour.
            .Cells(37, 1).ForeColor = Color.Red

            '(1행)b. 환각
            .AddSpanCell(38, 1, 1, 14)
            .Cells(38, 1).Value = " b. 환각"
            .Cells(38, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(38, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(38, 1).Font = MyFont_Malung1_5
            .Cells(38, 1).ForeColor = Color.Red

            '(1행)c. 초조/공격성
            .AddSpanCell(39, 1, 1, 14)
            .Cells(39, 1).Value = " c. 초조/공격성"
            .Cells(39, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(39, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(39, 1).Font = MyFont_Malung1_5
            .Cells(39, 1).ForeColor = Color.Red

            '(1행)d. 우울/낙담
            .AddSpanCell(40, 1, 1, 14)
            .Cells(40, 1).Value = " d. 우울/낙담"
            .Cells(40, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(40, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(40, 1).Font = MyFont_Malung1_5

            '(1행)e. 불안
            .AddSpanCell(41, 1, 1, 14)
            .Cells(41, 1).Value = " e. 불안"
            .Cells(41, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(41, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(41, 1).Font = MyFont_Malung1_5

            '(1행)f. 들뜬 기분/다행감
            .AddSpanCell(42, 1, 1, 14)
            .Cells(42, 1).Value = " f. 들뜬 기분/다행감"
            .Cells(42, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(42, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(42, 1).Font = MyFont_Malung1_5

            '(1행)g. 무감동/무관심
            .AddSpanCell(43, 1, 1, 14)
            .Cells(43, 1).Value = " g. 무감동/무관심"
            .Cells(43, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(43, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(43, 1).Font = MyFont_Malung1_5

            '(1행)h. 탈억제
            .AddSpanCell(44, 1, 1, 14)
            .Cells(44, 1).Value = " h. 탈억제"
            .Cells(44, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(44, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(44, 1).Font = MyFont_Malung1_5
            .Cells(44, 1).ForeColor = Color.Red

            '(1행)i. 과민/불안정
            .AddSpanCell(45, 1, 1, 14)
            .Cells(45, 1).Value = " i. 과민/불안정"
            .Cells(45, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(45, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(45, 1).Font = MyFont_Malung1_5

            '(2행)j. 이상 운동증상 또는 반복적 행동
            .AddSpanCell(46, 1, 1, 14)
            .Cells(46, 1).Value = " j. 이상 운동증상 또는 반복적 행동"
            .Cells(46, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(46, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(46, 1).Font = MyFont_Malung1_5

            '(3행)k. 수면/야간행동
            .AddSpanCell(47, 1, 1, 14)
            .Cells(47, 1).Value = " k. 수면/야간행동"
            .Cells(47, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(47, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(47, 1).Font = MyFont_Malung1_5

            '(3행)l. 식욕/식습관의 변화
            .AddSpanCell(48, 1, 1, 14)
            .Cells(48, 1).Value = " l. 식욕/식습관의 변화"
            .Cells(48, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(48, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(48, 1).Font = MyFont_Malung1_5

            '(4행)m. 케어에 대한 저항
            .AddSpanCell(49, 1, 1, 14)
            .Cells(49, 1).Value = " m. 케어에 대한 저항"
            .Cells(49, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(49, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(49, 1).Font = MyFont_Malung1_5
            .Cells(49, 1).ForeColor = Color.Red

            '(12행)n. 배회
            .AddSpanCell(50, 1, 1, 14)
            .Cells(50, 1).Value = " n. 배회"
            .Cells(50, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(50, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(50, 1).Font = MyFont_Malung1_5
            .Cells(50, 1).ForeColor = Color.Red

            '######################################################################
            '체크 항목 표시                 ㅁ를 사용하지 않고 √를 사용하는것에 주의

            intCol = 0
            ' intCol is set to 0 just above and incremented first thing in each pass. Row 37
            ' therefore reads SectionC5Texts(1), item a, and row 50 reads SectionC5Texts(14), item
            ' n. Index 0 is never read, and the collection must supply entries 1 through 14 for
            ' the loop to finish.
            For intRow = 37 To 50
                intCol = intCol + 1

                ' The frequency bands are merged on every row even when no mark goes into them.
                ' Empty cells therefore keep the same 4-column shape as the header, and the
                ' borders line up.
                .AddSpanCell(intRow, 15, 1, 4)
                ' Codes map to bands by position: the mark column is 15 + 4 × code. For example,
                ' code "0" goes to 15, "2" to 23 and "3" to 27. A blank value or one outside 0–3
                ' leaves the row without any √.
                If Trim(oldlR.SectionC5Texts(intCol)) = "0" Then
                    .Cells(intRow, 15).Value = "√"
                    .Cells(intRow, 15).VerticalAlignment = CellVerticalAlignment.Center
                    .Cells(intRow, 15).HorizontalAlignment = CellHorizontalAlignment.Center
                    .Cells(intRow, 15).Font = MyFont_Malung1_6
                End If

                .AddSpanCell(intRow, 19, 1, 4)
                ' Code "1" marks the second band, starting at column 19. The checks are
                ' independent Ifs, but distinct codes mean only one can match per row.
                If Trim(oldlR.SectionC5Texts(intCol)) = "1" Then
                    .Cells(intRow, 19).Value = "√"
                    .Cells(intRow, 19).VerticalAlignment = CellVerticalAlignment.Center
                    .Cells(intRow, 19).HorizontalAlignment = CellHorizontalAlignment.Center
                    .Cells(intRow, 19).Font = MyFont_Malung1_6
                End If

                .AddSpanCell(intRow, 23, 1, 4)
                ' Code "2" marks the third band, at column 23.
                If Trim(oldlR.SectionC5Texts(intCol)) = "2" Then
                    .Cells(intRow, 23).Value = "√"
                    .Cells(intRow, 23).VerticalAlignment = CellVerticalAlignment.Center
                    .Cells(intRow, 23).HorizontalAlignment = CellHorizontalAlignment.Center
                    .Cells(intRow, 23).Font = MyFont_Malung1_6
                End If

                .AddSpanCell(intRow, 27, 1, 4)
                ' Code "3" marks the last band, at column 27, whose span ends at column 30, the
                ' right edge of the grid box.
                If Trim(oldlR.SectionC5Texts(intCol)) = "3" Then
                    .Cells(intRow, 27).Value = "√"
                    .Cells(intRow, 27).VerticalAlignment = CellVerticalAlignment.Center
                    .Cells(intRow, 27).HorizontalAlignment = CellHorizontalAlignment.Center
                    .Cells(intRow, 27).Font = MyFont_Malung1_6
                End If

            Next
            '######################################################################

            Call BorderSet(sprObj.ActiveSheet, 36, 1, 50, 30, New ComplexBorderSide(CType(6, ComplexBorderSideStyle), Color.Black), True, True, True, True)
            ' The outer grid box, rows 36–50 and columns 1–30, is drawn just above. These calls
            ' add one line per band boundary, at columns 14, 18, 22 and 26, which are the last
            ' columns of the label band and the first three frequency bands. Column 30 is already
            ' covered by the outer box. Only the third flag is True here.
            For Each intBorderCol As Integer In New Integer() {14, 18, 22, 26}
                Call BorderSet(sprObj.ActiveSheet, 36, intBorderCol, 50, intBorderCol, New ComplexBorderSide(CType(6, ComplexBorderSideStyle), Color.Black), False, False, True, False)
            Next

            ' One call per grid row, header row 36 included, across the same columns 1–30 as the
            ' outer box. Nothing is passed as the side object, and only the fourth flag is True.
            For i As Integer = 36 To 50
                Call BorderSet(sprObj.ActiveSheet, i, 1, i, 30, Nothing, False, False, False, True)
            Next

            '6. K-MMSE(또는 MMSE-K) 검사*
            .AddSpanCell(51, 1, 1, 48)
            ' C6 starts on row 51, directly below the grid, with no blank row in between.
            .Cells(51, 1).Value = "6. K-MMSE(또는 MMSE-K) 검사*"
            .Cells(51, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(51, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(51, 1).Font = MyFont_Malung1_6

            '  a. 평가표 작성일로부터 지난 6개월이내 K-MMSE(또는 MMSE-K) 검사실시 여부
            .AddSpanCell(52, 2, 1, 26)
            .Cells(52, 2).Value = "a. 평가표 작성일로부터 지난 6개월이내 K-MMSE(또는 MMSE-K) 검사실시 여부"
            .Cells(52, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(52, 2).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(52, 2).Font = MyFont_Malung1_5

            strKm = "□"
            ' C6_a uses "0" for no and "1" for yes, with boxes at columns 29 and 35 to the right
            ' of the 26-column question text.
            If Trim(oldlR.C6_a) = "0" Then strKm = "▣"
            .AddSpanCell(52, 29, 1, 1)
            .Cells(52, 29).Value = strKm
            .Cells(52, 29).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(52, 29).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(52, 29).Font = MyFont_Malung1_5

            .AddSpanCell(52, 30, 1, 5)
            .Cells(52, 30).Value = "0. 아니오"
            .Cells(52, 30).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(52, 30).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(52, 30).Font = MyFont_Malung1_5

            strKm = "□"
            If Trim(oldlR.C6_a) = "1" Then strKm = "▣"
            .AddSpanCell(52, 35, 1, 1)
            .Cells(52, 35).Value = strKm
            .Cells(52, 35).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(52, 35).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(52, 35).Font = MyFont_Malung1_5

            .AddSpanCell(52, 36, 1, 3)
            .Cells(52, 36).Value = "1. 예"
            .Cells(52, 36).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(52, 36).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(52, 36).Font = MyFont_Malung1_5

            '  b. 검사를 실시한 경우 기재
            .AddSpanCell(53, 2, 1, 10)
            ' Row 53 shows the score C6_b1 as text in columns 17–19 and the test date C6_b2 in
            ' columns 25–39. Both are written whatever C6_a holds, so a "no" answer with stored
            ' values would still print them.
            .Cells(53, 2).Value = "b. 검사를 실시한 경우 기재"
            .Cells(53, 2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(53, 2).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(53, 2).Font = MyFont_Malung1_5

            .AddSpanCell(53, 12, 1, 5)
            .Cells(53, 12).Value = "b-1. 점수(점) :"
            .Cells(53, 12).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(53, 12).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(53, 12).Font = MyFont_Malung1_5

            .AddSpanCell(53, 17, 1, 3)
            ' The score is converted to String and trimmed, the same way as the blood-pressure
            ' values.
            .Cells(53, 17).Value = Trim(CType(oldlR.C6_b1, String))
            .Cells(53, 17).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(53, 17).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(53, 17).Font = MyFont_Malung1_5

            .AddSpanCell(53, 20, 1, 5)
            .Cells(53, 20).Value = "b-2. 검사일 :"
            .Cells(53, 20).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(53, 20).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(53, 20).Font = MyFont_Malung1_5

            .AddSpanCell(53, 25, 1, 15)
            .Cells(53, 25).Value = vbFormat(oldlR.C6_b2, "0000년 00월 00일")
            .Cells(53, 25).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(53, 25).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(53, 25).Font = MyFont_Malung1_5

            ' A forced page break at row 55 ends this printed page with rows 0–54, and row 54
            ' stays blank. Anything added to this page has to fit above row 55 or it will spill
            ' onto the next page.
            .SetRowPageBreak(55, True)
        End With

    End Sub

End Class
