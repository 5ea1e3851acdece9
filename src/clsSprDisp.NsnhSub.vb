' Fills one FarPoint spreadsheet with a printable two-page psychiatric nursing-history form for a
' single patient. The sheet is reset to a fixed grid of 90 rows with no gridlines. The patient
' header is filled from the shared PatientRecord, and every body field comes from the onnhR record
' passed in. The body is written in row order: part (i) in rows 6–22, part (ii) in rows 23–40,
' then part (iii) from row 42, which starts a new printed page. Borders are drawn only after all
' content is placed. Layout is suspended for the whole run and resumed at the end only if the
' control still exists. Option Strict Off is needed because the code passes Object values from IIf
' and Object arrays, and calls Trim on an Integer, all without casts.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread

Imports FarPoint.Win
Imports FarPoint.Win.Spread.TipAppearance
Imports FarPoint.Win.Spread.DrawingSpace
Imports pelnodexModComSpread

Partial Public Class clsSprDisp

    '//해당 환자의 간호력(정신과용)-정보를 스프레드에 보여준다.
    Private Sub nsnhFormDisplay_sub(sprObj As FarPoint.Win.Spread.FpSpread, onnhR As emrNsnhRecord)
        ' i walks row ranges and the belongings-table columns; k indexes the small label tables
        ' and the family-history rows. Both are reused across loops, so each loop sets its own
        ' start value.
        Dim i As Integer, k As Integer
        ' One Font instance is shared by almost every body cell; header cells and underlined or
        ' bold marks each create their own Font instead.
        Dim strFont As Font = New Font("돋움", 10)

        ' Layout stays suspended through the many span, checkbox and border calls below, and is
        ' resumed by the guarded call at the end of the method.
        sprObj.SuspendLayout()

        ' Everything below acts on the active sheet only, so a caller that switched sheets
        ' beforehand gets the form drawn on whichever sheet is active.
        With sprObj.ActiveSheet
            ' The form uses rows 0 through 87, so 90 rows leaves two spare rows at the bottom;
            ' setting the count here also fixes the sheet size before any cell is addressed.
            .RowCount = 90
            ' Rows 0–5 hold the title and patient header, so freezing six rows keeps the patient
            ' identity visible while the body scrolls.
            .FrozenRowCount = 6
            ' Gridlines are turned off so that only the borders drawn at the end outline the form,
            ' both on screen and in print.
            .HorizontalGridLine = New GridLine(GridLineType.None)
            .VerticalGridLine = New GridLine(GridLineType.None)

            ' Margins and portrait orientation apply when the sheet is printed; the page break set
            ' before part (iii) splits the form into two pages.
            .PrintInfo.Margin.Left = 10
            .PrintInfo.Margin.Right = 10
            .PrintInfo.Margin.Top = 10
            .PrintInfo.Margin.Bottom = 10
            .PrintInfo.Orientation = PrintOrientation.Portrait

            ' Rows(a, b) addresses the inclusive range a..b. The header rows get 22, parts
            ' (i)/(ii) get 35 and part (iii) gets 27. Rows 0 and 41 keep the default height, and
            ' row 41 is the blank gap before the page break at row 42.
            .Rows(1, 5).Height = 22
            .Rows(6, 40).Height = 35
            .Rows(42, 87).Height = 27

            ' Row 0, column 49 gets a single space, one column past the form's right edge at
            ' column 48, so the sheet holds content up to column 49.
            .Cells(0, 49).Value = " "

            '//제목
            AddSpanSet(sprObj.ActiveSheet, 1, 1, 5, 29, "간호력 (정신과용)", New Font("돋움", 20, FontStyle.Bold), CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' The header tiles columns 30 onward. The label starts at column 30 with extent 5 and
            ' the value at column 35 with extent 14, so the value ends at column 48, the same
            ' right edge used by every border call below.
            AddSpanSet(sprObj.ActiveSheet, 1, 30, 1, 5, " Hospital No.", New Font("돋움", 11), CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            ' PatientRecord is not a parameter. The header shows whatever that shared record holds
            ' when this method runs, while the body comes from onnhR, so both must describe the
            ' same patient.
            AddSpanSet(sprObj.ActiveSheet, 1, 35, 1, 14, PatientRecord.Chart, New Font("돋움", 11), CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            '//인적사항
            AddSpanSet(sprObj.ActiveSheet, 2, 30, 1, 3, " Name :", New Font("돋움", 11), CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            ' Name, Age, Sex, Ward and Room follow the same label-then-value pattern, with label
            ' and value widths chosen so each row still ends at column 48.
            AddSpanSet(sprObj.ActiveSheet, 2, 33, 1, 16, PatientRecord.CSuname, New Font("돋움", 11), CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            AddSpanSet(sprObj.ActiveSheet, 3, 30, 1, 4, " Age :", New Font("돋움", 11), CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 3, 34, 1, 6, PatientRecord.Age, New Font("돋움", 11), CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 3, 40, 1, 4, " Sex :", New Font("돋움", 11), CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 3, 44, 1, 4, PatientRecord.Sex, New Font("돋움", 11), CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            AddSpanSet(sprObj.ActiveSheet, 4, 30, 1, 4, " Ward :", New Font("돋움", 11), CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            ' Ward is the first character of bsCode and Room is characters 4 to 7. For example,
            ' bsCode "ABCDEFGH" gives Ward "A" and Room "DEFG". Mid returns an empty string when
            ' the start lies past the end, so a code of three characters or fewer leaves Room
            ' blank.
            AddSpanSet(sprObj.ActiveSheet, 4, 34, 1, 6, Mid(PatientRecord.bsCode, 1, 1), New Font("돋움", 11), CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 4, 40, 1, 4, " Room :", New Font("돋움", 11), CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 4, 44, 1, 4, Mid(PatientRecord.bsCode, 4, 4), New Font("돋움", 11), CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            AddSpanSet(sprObj.ActiveSheet, 5, 30, 1, 5, " Adm Date :", New Font("돋움", 11), CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            ' The admission value goes through vbFormat with a 4-2-2 digit grouping pattern; how a
            ' non-numeric or short value comes out depends on vbFormat.
            AddSpanSet(sprObj.ActiveSheet, 5, 35, 1, 14, vbFormat(PatientRecord.Ibymd, "0000-00-00"), New Font("돋움", 11), CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            ' Outlines the header block from row 1, column 30 to row 5, column 48. The four flags
            ' passed here differ from the full-box calls later, so this box is not closed on every
            ' side.
            BorderSet(sprObj.ActiveSheet, 1, 30, 5, 48, Nothing, True, True, True, False)

            '//Part(i)-배경
            For k = 0 To 5
                ' Each pair holds a title character and the row it goes in, spaced two rows apart
                ' (9, 11, … 19), so the section name reads vertically down columns 1–2 beside part
                ' (i). The table is rebuilt on each pass, and k picks one pair.
                Dim PartTitle As Object(,) = New Object(5, 1) {
                                             {"( i )", 9}, {"일", 11}, {"반", 13}, {"적", 15},
                                             {"배", 17}, {"경", 19}}

                ' The row comes out of the Object array, so PartTitle(k, 1) is passed without a
                ' cast; for k = 3, the character at index 0 lands in row 15.
                AddSpanSet(sprObj.ActiveSheet, PartTitle(k, 1), 1, 1, 2, PartTitle(k, 0), strFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Next

            ' Each single-choice question is drawn as one checkbox per option plus a free-text
            ' cell beside each option. An option is ticked only when the stored code equals that
            ' option's digit as a string. An unknown or empty code leaves every box in the group
            ' unticked.
            AddSpanSet(sprObj.ActiveSheet, 6, 3, 1, 5, " 1) 입원경로", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            ' The trailing "L" argument is passed unchanged to every checkbox in this method; its
            ' meaning is not visible from this code.
            CheckBoxSet(sprObj.ActiveSheet, 7, 4, 1, 8, "OPD(Ambulatory)", strFont, IIf(onnhR.Gyungro = "1", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 8, 4, 1, 3, "ER", strFont, IIf(onnhR.Gyungro = "2", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 9, 4, 1, 6, "Wheel Chair", strFont, IIf(onnhR.Gyungro = "3", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 10, 4, 1, 4, "Pick up", strFont, IIf(onnhR.Gyungro = "4", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            ' The shared text appears only beside the ticked option and only when it is non-empty.
            ' For example, Gyungro "2" with text "abc" shows "- abc" in row 8 and blanks the other
            ' three rows. Because VB treats Nothing as equal to "", a Nothing text also shows
            ' nothing.
            AddSpanSet(sprObj.ActiveSheet, 7, 12, 1, 13, IIf(onnhR.Gyungro = "1" And onnhR.GyungroText <> "", "- " & onnhR.GyungroText, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 8, 12, 1, 13, IIf(onnhR.Gyungro = "2" And onnhR.GyungroText <> "", "- " & onnhR.GyungroText, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 9, 12, 1, 13, IIf(onnhR.Gyungro = "3" And onnhR.GyungroText <> "", "- " & onnhR.GyungroText, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 10, 12, 1, 13, IIf(onnhR.Gyungro = "4" And onnhR.GyungroText <> "", "- " & onnhR.GyungroText, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            ' The second group uses the same code-to-row mapping as the first: Bohoja "1".."4"
            ' ticks rows 12–15, with the dash-prefixed text shown beside the matching row.
            AddSpanSet(sprObj.ActiveSheet, 11, 3, 1, 7, " 2) 입원시동반자", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            CheckBoxSet(sprObj.ActiveSheet, 12, 4, 1, 4, "가   족", strFont, IIf(onnhR.Bohoja = "1", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 13, 4, 1, 4, "친   족", strFont, IIf(onnhR.Bohoja = "2", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 14, 4, 1, 4, "친   구", strFont, IIf(onnhR.Bohoja = "3", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 15, 4, 1, 4, "기   타", strFont, IIf(onnhR.Bohoja = "4", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            ' And is not short-circuiting and IIf evaluates both branches, so the concatenation "-
            ' " & text is always built. Only the condition picks which result is shown.
            AddSpanSet(sprObj.ActiveSheet, 12, 12, 1, 13, IIf(onnhR.Bohoja = "1" And onnhR.BohojaText <> "", "- " & onnhR.BohojaText, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 13, 12, 1, 13, IIf(onnhR.Bohoja = "2" And onnhR.BohojaText <> "", "- " & onnhR.BohojaText, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 14, 12, 1, 13, IIf(onnhR.Bohoja = "3" And onnhR.BohojaText <> "", "- " & onnhR.BohojaText, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 15, 12, 1, 13, IIf(onnhR.Bohoja = "4" And onnhR.BohojaText <> "", "- " & onnhR.BohojaText, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            ' The background items are label/value pairs. Labels sit at column 4 and values at
            ' column 9 with extent 16, ending at column 24, so they stay left of the lifestyle
            ' block that starts at column 26.
            AddSpanSet(sprObj.ActiveSheet, 16, 3, 1, 5, " 3) 배경", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 17, 4, 1, 5, " · 직   업", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 18, 4, 1, 5, " · 학   력", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 19, 4, 1, 5, " · 종   교", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 20, 4, 1, 5, " · 취   미", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 21, 4, 1, 5, " · 결혼여부", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 22, 4, 1, 5, " · 경제정도", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            ' A value is prefixed with ":  " only when non-empty; an empty field leaves the value
            ' cell blank rather than showing a bare colon.
            AddSpanSet(sprObj.ActiveSheet, 17, 9, 1, 16, IIf(onnhR.Occupation <> "", ":  " & onnhR.Occupation, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 18, 9, 1, 16, IIf(onnhR.Background <> "", ":  " & onnhR.Background, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 19, 9, 1, 16, IIf(onnhR.Religion <> "", ":  " & onnhR.Religion, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 20, 9, 1, 16, IIf(onnhR.Hobby <> "", ":  " & onnhR.Hobby, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 21, 9, 1, 16, IIf(onnhR.Married <> "", ":  " & onnhR.Married, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 22, 9, 1, 16, IIf(onnhR.Riches <> "", ":  " & onnhR.Riches, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            ' The lifestyle and vital-sign groups fill the right half of part (i), from column 26,
            ' alongside the left-half groups in rows 6–22.
            AddSpanSet(sprObj.ActiveSheet, 6, 26, 1, 5, " 4) 생활습관", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 7, 27, 1, 5, " · 수   면", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 8, 27, 1, 8, " · 식사(좋아하는 음식)", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 9, 27, 1, 5, " · 배   변", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 10, 27, 1, 5, " · 기 호 품", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 11, 27, 1, 5, " · 기   타", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            ' Values start at column 32 with extent 16, ending at column 47. The eating row is the
            ' exception because its longer label pushes the value to column 36 with extent 12.
            AddSpanSet(sprObj.ActiveSheet, 7, 32, 1, 16, IIf(onnhR.Sleep <> "", ":  " & onnhR.Sleep, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            ' Intake shares the same ":  " rule as its neighbours; only its position differs, to
            ' clear the wider label.
            AddSpanSet(sprObj.ActiveSheet, 8, 36, 1, 12, IIf(onnhR.Intake <> "", ":  " & onnhR.Intake, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 9, 32, 1, 16, IIf(onnhR.Outtake <> "", ":  " & onnhR.Outtake, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 10, 32, 1, 16, IIf(onnhR.Likes <> "", ":  " & onnhR.Likes, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 11, 32, 1, 16, IIf(onnhR.Kita <> "", ":  " & onnhR.Kita, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            ' Vital signs use rows 13–17 on the right, interleaved with the companion and
            ' background rows on the left; row positions must stay unique per half to avoid
            ' overlapping spans.
            AddSpanSet(sprObj.ActiveSheet, 12, 26, 1, 5, " 5) 활력상태", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 13, 27, 1, 5, " · 혈   압", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 14, 27, 1, 5, " · 체   온", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 15, 27, 1, 5, " · 맥   박", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 16, 27, 1, 5, " · 체   중", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 17, 27, 1, 5, " ·    키    ", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            ' Vital values are shown as stored strings with no unit or range check, so whatever
            ' text the record holds, including an empty string, is displayed as is.
            AddSpanSet(sprObj.ActiveSheet, 13, 32, 1, 16, IIf(onnhR.Bp <> "", ":  " & onnhR.Bp, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 14, 32, 1, 16, IIf(onnhR.Temperature <> "", ":  " & onnhR.Temperature, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 15, 32, 1, 16, IIf(onnhR.Pulse <> "", ":  " & onnhR.Pulse, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 16, 32, 1, 16, IIf(onnhR.Weight <> "", ":  " & onnhR.Weight, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 17, 32, 1, 16, IIf(onnhR.Height <> "", ":  " & onnhR.Height, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            '//Part(ii)-병력
            For k = 0 To 2
                ' Part (ii) has only three title cells, at rows 26, 30 and 35, spread over its
                ' taller rows 23–40.
                Dim PartTitle2 As Object(,) = New Object(2, 1) {
                                              {"( ii )", 26}, {"병", 30}, {"력", 35}}

                ' The same Object-row lookup as part (i) is used; k = 0 places the bracketed part
                ' number at row 26.
                AddSpanSet(sprObj.ActiveSheet, PartTitle2(k, 1), 1, 1, 2, PartTitle2(k, 0), strFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Next

            ' Multi-line answers use top alignment so the label lines up with the first line of
            ' the wrapped text beside it.
            AddSpanSet(sprObj.ActiveSheet, 23, 3, 1, 9, " 1) 주증상 및 입원동기 :", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Top)

            ' The anchor cell of the cause span is given a multiline, word-wrapping text type
            ' before the span is written, so long text can wrap inside the three-row area.
            With sprObj.ActiveSheet.Cells(23, 12)
                Dim tbcText As New TextCellType
                tbcText.Multiline = True
                tbcText.WordWrap = True
                .CellType = tbcText
            End With
            ' The cause text is shown unprefixed and without an empty check, covering three rows
            ' from row 23 and columns 12 to 47.
            AddSpanSet(sprObj.ActiveSheet, 23, 12, 3, 36, onnhR.Cause, strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Top)

            ' Past history uses rows 26–30, one line each for outpatient period, hospital
            ' admissions, the other facility count, other illness, and constitution.
            AddSpanSet(sprObj.ActiveSheet, 26, 3, 1, 5, " 2) 과거병력 :", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            ' Draws a centred dot in column 11 for each of the five past-history rows 26 through
            ' 30, with no font given.
            For i = 26 To 30
                AddSpanSet(sprObj.ActiveSheet, i, 11, 1, 1, "·", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Next

            ' The start and end values of the outpatient period are both formatted with the same
            ' digit-grouping pattern as the admission value in the header.
            AddSpanSet(sprObj.ActiveSheet, 26, 12, 1, 8, vbFormat(onnhR.sGigan, "0000-00-00"), strFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 26, 20, 1, 3, "부터", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 26, 23, 1, 8, vbFormat(onnhR.eGigan, "0000-00-00"), strFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 26, 31, 1, 6, "동안 외래치료", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            ' The outpatient note is wrapped in parentheses only when non-empty, so an empty note
            ' leaves no stray "()".
            AddSpanSet(sprObj.ActiveSheet, 26, 37, 1, 12, IIf(onnhR.OutTreat <> "", "(" & onnhR.OutTreat & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            ' Hospital name and admission count are placed raw, with no empty check, so empty
            ' values simply leave the centred cells blank.
            AddSpanSet(sprObj.ActiveSheet, 27, 12, 1, 8, onnhR.InHospital, strFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 27, 20, 1, 3, "병원", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 27, 23, 1, 8, onnhR.InCount, strFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 27, 31, 1, 6, "회 입원", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            ' This row mirrors the hospital row: two raw values separated and followed by fixed
            ' words, at the same columns 12, 20, 23 and 31.
            AddSpanSet(sprObj.ActiveSheet, 28, 12, 1, 8, onnhR.Yoyang, strFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 28, 20, 1, 3, "기도원", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 28, 23, 1, 8, onnhR.YoCount, strFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 28, 31, 1, 6, "회", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            AddSpanSet(sprObj.ActiveSheet, 29, 12, 1, 10, "다른 질병을 앓은 적 있다.", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            ' The yes/no mark is binary. HSk "1" shows "(유)" and any other value, including empty,
            ' shows "(무)", underlined with its own font.
            AddSpanSet(sprObj.ActiveSheet, 29, 22, 1, 2, IIf(onnhR.HSk = "1", "(유)", "(무)"), New Font("돋움", 10, FontStyle.Underline), CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 29, 24, 1, 3, "병명", strFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            ' The illness name appears in parentheses only when HSk is "1", so a name stored with
            ' any other code is hidden.
            AddSpanSet(sprObj.ActiveSheet, 29, 29, 1, 19, IIf(onnhR.HSk = "1", "(" & onnhR.Skmyung & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 30, 12, 1, 6, "특이체질 유·뮤", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            ' Diathesis uses the same binary rule as HSk: only "1" counts as yes, and its text at
            ' column 29 is shown only in that case.
            AddSpanSet(sprObj.ActiveSheet, 30, 18, 1, 6, IIf(onnhR.Diathesis = "1", "(유)", "(무)"), New Font("돋움", 10, FontStyle.Underline), CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 30, 24, 1, 3, "있다면", strFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 30, 29, 1, 19, IIf(onnhR.Diathesis = "1", "(" & onnhR.DiathesisText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            AddSpanSet(sprObj.ActiveSheet, 31, 3, 1, 5, " 3) 가족병력 :", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            ' Family history uses three fixed answers instead of checkboxes, with a bold check
            ' mark placed beside the selected one.
            AddSpanSet(sprObj.ActiveSheet, 31, 10, 1, 15, "가족이나 친척 중 정신질환을 앓는 사람", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            ' k runs 1 to 3 so it can serve both as the row offset (rows 31–33) and as the stored
            ' code; the label array is indexed with k - 1.
            For k = 1 To 3
                Dim LeftString As String() = {"있다", "없다", "모른다"}

                ' Answer labels go in column 27 and their marks in column 25, two columns to the
                ' left.
                AddSpanSet(sprObj.ActiveSheet, 30 + k, 27, 1, 3, LeftString(k - 1), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
                ' Trim(k) turns the Integer loop value into a string so it can be compared with
                ' FamilyHis. FamilyHis "2" puts "(√)" on row 32 only, and an unexpected code marks
                ' no row.
                AddSpanSet(sprObj.ActiveSheet, 30 + k, 25, 1, 2, IIf(onnhR.FamilyHis = Trim(k), "(√)", ""), New Font("돋움", 11, FontStyle.Bold), CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Next

            AddSpanSet(sprObj.ActiveSheet, 34, 11, 1, 9, "·있다면 환자와 관계는 :", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            ' The relationship text is shown only when FamilyHis is "1", so text stored alongside
            ' "2" or "3" stays hidden.
            AddSpanSet(sprObj.ActiveSheet, 34, 20, 1, 28, IIf(onnhR.FamilyHis = "1", onnhR.FamilyHisText, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            AddSpanSet(sprObj.ActiveSheet, 35, 3, 1, 5, " 4) 병전성격 :", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Top)

            ' As with the cause text, the anchor cell gets a wrapping multiline type before the
            ' three-row span from row 35 is filled.
            With sprObj.ActiveSheet.Cells(35, 8)
                Dim tbcText As New TextCellType
                tbcText.Multiline = True
                tbcText.WordWrap = True
                .CellType = tbcText
            End With
            ' The pre-illness text spans rows 35–37 and columns 8–47, ending just before the
            ' family-tree block at row 38.
            AddSpanSet(sprObj.ActiveSheet, 35, 8, 3, 40, onnhR.ForeCharacter, strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Top)

            AddSpanSet(sprObj.ActiveSheet, 38, 3, 1, 5, " 5) 가 계 도  :", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Top)
            ' The family-tree block repeats the same wrapping setup at row 38, column 8.
            With sprObj.ActiveSheet.Cells(38, 8)
                Dim tbcText As New TextCellType
                tbcText.Multiline = True
                tbcText.WordWrap = True
                .CellType = tbcText
            End With
            ' This span covers rows 38–40, the last rows of the taller 35-point range. Row 41
            ' stays empty before the page break.
            AddSpanSet(sprObj.ActiveSheet, 38, 8, 3, 40, onnhR.FamilyRelation, strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Top)

            '//Part(iii)-입원시 일반적 인사항
            sprObj.ActiveSheet.SetRowPageBreak(42, True)
            ' The page break at row 42 (set just before this loop) makes part (iii) start the
            ' second printed page. Its ten title characters then run down rows 49–69 at uneven
            ' gaps.
            For k = 0 To 9
                ' The title positions are listed explicitly rather than computed, because the gaps
                ' are not uniform (2 or 3 rows).
                Dim PartTitle3 As Object(,) = New Object(9, 1) {
                                             {"( iii )", 49}, {"입", 51}, {"원", 53}, {"시", 55},
                                             {"일", 58}, {"반", 60}, {"적", 62}, {"인", 64},
                                             {"사", 67}, {"항", 69}}

                ' This is the same Object-row placement as the earlier parts; k = 9 puts the last
                ' character at row 69.
                AddSpanSet(sprObj.ActiveSheet, PartTitle3(k, 1), 1, 1, 2, PartTitle3(k, 0), strFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Next
            ' Part (iii) places three single-choice groups side by side at columns 3, 18 and 33,
            ' each with its options in the rows below its heading.
            AddSpanSet(sprObj.ActiveSheet, 42, 3, 1, 8, " 1) 외   모(개인위생)", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            ' Options are ticked from their one-digit codes as in part (i). Here the free text is
            ' shown in parentheses instead of behind a dash.
            CheckBoxSet(sprObj.ActiveSheet, 43, 4, 1, 5, "깔끔하다", strFont, IIf(onnhR.Sanitation = "1", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 44, 4, 1, 5, "보통이다", strFont, IIf(onnhR.Sanitation = "2", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 45, 4, 1, 4, "더럽다", strFont, IIf(onnhR.Sanitation = "3", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 46, 4, 1, 4, "기   타", strFont, IIf(onnhR.Sanitation = "4", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")

            ' The text column shifts from 9 to 8 for the shorter option labels in the lower rows,
            ' and every variant still ends at column 17, clear of the next group at 18.
            AddSpanSet(sprObj.ActiveSheet, 43, 9, 1, 9, IIf(onnhR.Sanitation = "1" And onnhR.SanitationText <> "", "(" & onnhR.SanitationText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 44, 9, 1, 9, IIf(onnhR.Sanitation = "2" And onnhR.SanitationText <> "", "(" & onnhR.SanitationText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 45, 8, 1, 10, IIf(onnhR.Sanitation = "3" And onnhR.SanitationText <> "", "(" & onnhR.SanitationText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 46, 8, 1, 10, IIf(onnhR.Sanitation = "4" And onnhR.SanitationText <> "", "(" & onnhR.SanitationText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            ' The middle group's options sit in column 19, and its text cells end by column 32,
            ' before the group starting at column 33.
            AddSpanSet(sprObj.ActiveSheet, 42, 18, 1, 4, " 2) 행   동", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            CheckBoxSet(sprObj.ActiveSheet, 43, 19, 1, 6, "많은  편이다", strFont, IIf(onnhR.Conduct = "1", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 44, 19, 1, 4, "적   다", strFont, IIf(onnhR.Conduct = "2", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 45, 19, 1, 8, "같은 행동 반복한다", strFont, IIf(onnhR.Conduct = "3", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 46, 19, 1, 8, "독특한 버릇이 있다", strFont, IIf(onnhR.Conduct = "4", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            ' Text start columns differ per option (25, 23, 27, 27) to follow each label's width,
            ' while every cell ends at column 32.
            AddSpanSet(sprObj.ActiveSheet, 43, 25, 1, 8, IIf(onnhR.Conduct = "1" And onnhR.ConductText <> "", "(" & onnhR.ConductText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 44, 23, 1, 10, IIf(onnhR.Conduct = "2" And onnhR.ConductText <> "", "(" & onnhR.ConductText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 45, 27, 1, 6, IIf(onnhR.Conduct = "3" And onnhR.ConductText <> "", "(" & onnhR.ConductText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 46, 27, 1, 6, IIf(onnhR.Conduct = "4" And onnhR.ConductText <> "", "(" & onnhR.ConductText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            ' The right-hand group has five options, running to row 47, one more than its
            ' neighbours.
            AddSpanSet(sprObj.ActiveSheet, 42, 33, 1, 4, " 3) 태   도", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            CheckBoxSet(sprObj.ActiveSheet, 43, 34, 1, 5, "협조적이다", strFont, IIf(onnhR.Posture = "1", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 44, 34, 1, 5, "반항적이다", strFont, IIf(onnhR.Posture = "2", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 45, 34, 1, 5, "의심한다", strFont, IIf(onnhR.Posture = "3", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 46, 34, 1, 6, "비협조적이다", strFont, IIf(onnhR.Posture = "4", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            ' The fifth option adds code "5"; any code above "5" ticks nothing.
            CheckBoxSet(sprObj.ActiveSheet, 47, 34, 1, 6, "신경질적이다", strFont, IIf(onnhR.Posture = "5", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            ' Text cells end at column 47 in every row; only the start column moves to clear
            ' longer labels.
            AddSpanSet(sprObj.ActiveSheet, 43, 39, 1, 9, IIf(onnhR.Posture = "1" And onnhR.PostureText <> "", "(" & onnhR.PostureText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 44, 39, 1, 9, IIf(onnhR.Posture = "2" And onnhR.PostureText <> "", "(" & onnhR.PostureText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 45, 39, 1, 9, IIf(onnhR.Posture = "3" And onnhR.PostureText <> "", "(" & onnhR.PostureText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 46, 40, 1, 8, IIf(onnhR.Posture = "4" And onnhR.PostureText <> "", "(" & onnhR.PostureText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 47, 40, 1, 8, IIf(onnhR.Posture = "5" And onnhR.PostureText <> "", "(" & onnhR.PostureText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            ' The second band of part (iii) starts at row 48 and uses the same three-column
            ' arrangement as the band above it.
            AddSpanSet(sprObj.ActiveSheet, 48, 3, 1, 5, " 4) 정서상태", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            CheckBoxSet(sprObj.ActiveSheet, 49, 4, 1, 5, "우울하다", strFont, IIf(onnhR.Emotion = "1", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 50, 4, 1, 5, "무감동하다", strFont, IIf(onnhR.Emotion = "2", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 51, 4, 1, 6, "변화가 많다", strFont, IIf(onnhR.Emotion = "3", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 52, 4, 1, 5, "처절하다", strFont, IIf(onnhR.Emotion = "4", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")

            ' The text for the third option starts at column 10 with extent 8, ending at column 17
            ' like the others.
            AddSpanSet(sprObj.ActiveSheet, 49, 9, 1, 9, IIf(onnhR.Emotion = "1" And onnhR.EmotionText <> "", "(" & onnhR.EmotionText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 50, 9, 1, 9, IIf(onnhR.Emotion = "2" And onnhR.EmotionText <> "", "(" & onnhR.EmotionText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 51, 10, 1, 8, IIf(onnhR.Emotion = "3" And onnhR.EmotionText <> "", "(" & onnhR.EmotionText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 52, 9, 1, 9, IIf(onnhR.Emotion = "4" And onnhR.EmotionText <> "", "(" & onnhR.EmotionText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            ' The middle group of this band follows the same code and text rule as the other
            ' checkbox groups.
            AddSpanSet(sprObj.ActiveSheet, 48, 18, 1, 5, " 5) 친구관계", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            CheckBoxSet(sprObj.ActiveSheet, 49, 19, 1, 4, "많   다", strFont, IIf(onnhR.Friendship = "1", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 50, 19, 1, 4, "적   다", strFont, IIf(onnhR.Friendship = "2", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 51, 19, 1, 5, "극소수다", strFont, IIf(onnhR.Friendship = "3", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 52, 19, 1, 4, "없   다", strFont, IIf(onnhR.Friendship = "4", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")

            ' The text for the third option starts at column 24 to clear the longer label and
            ' still ends at column 32.
            AddSpanSet(sprObj.ActiveSheet, 49, 23, 1, 10, IIf(onnhR.Friendship = "1" And onnhR.FriendshipText <> "", "(" & onnhR.FriendshipText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 50, 23, 1, 10, IIf(onnhR.Friendship = "2" And onnhR.FriendshipText <> "", "(" & onnhR.FriendshipText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 51, 24, 1, 9, IIf(onnhR.Friendship = "3" And onnhR.FriendshipText <> "", "(" & onnhR.FriendshipText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 52, 23, 1, 10, IIf(onnhR.Friendship = "4" And onnhR.FriendshipText <> "", "(" & onnhR.FriendshipText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            ' This group has seven options, in rows 49–55, so it reaches further down than the two
            ' groups beside it.
            AddSpanSet(sprObj.ActiveSheet, 48, 33, 1, 8, " 6) 언어적 의사소통", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            CheckBoxSet(sprObj.ActiveSheet, 49, 34, 1, 5, "말이 많다", strFont, IIf(onnhR.Purpose = "1", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 50, 34, 1, 5, "말이 없다", strFont, IIf(onnhR.Purpose = "2", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 51, 34, 1, 7, "제멋대로 말한다", strFont, IIf(onnhR.Purpose = "3", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 52, 34, 1, 6, "조리에 맞다", strFont, IIf(onnhR.Purpose = "4", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            ' Codes "5" to "7" extend the usual pattern. The options in rows 53–55 have no
            ' neighbour on the left, since those groups stop at row 52.
            CheckBoxSet(sprObj.ActiveSheet, 53, 34, 1, 6, "부적절하다", strFont, IIf(onnhR.Purpose = "5", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 54, 34, 1, 7, "분명한 용어 사용", strFont, IIf(onnhR.Purpose = "6", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 55, 34, 1, 8, "추상적인 용어 사용", strFont, IIf(onnhR.Purpose = "7", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")

            ' Each text cell for this group ends at column 47, with its start between 39 and 42
            ' depending on the label width.
            AddSpanSet(sprObj.ActiveSheet, 49, 39, 1, 9, IIf(onnhR.Purpose = "1" And onnhR.PurposeText <> "", "(" & onnhR.PurposeText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 50, 39, 1, 9, IIf(onnhR.Purpose = "2" And onnhR.PurposeText <> "", "(" & onnhR.PurposeText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 51, 41, 1, 7, IIf(onnhR.Purpose = "3" And onnhR.PurposeText <> "", "(" & onnhR.PurposeText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 52, 40, 1, 8, IIf(onnhR.Purpose = "4" And onnhR.PurposeText <> "", "(" & onnhR.PurposeText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 53, 40, 1, 8, IIf(onnhR.Purpose = "5" And onnhR.PurposeText <> "", "(" & onnhR.PurposeText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 54, 41, 1, 7, IIf(onnhR.Purpose = "6" And onnhR.PurposeText <> "", "(" & onnhR.PurposeText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            ' The seventh option has the widest label, so its text starts at column 42 with extent
            ' 6.
            AddSpanSet(sprObj.ActiveSheet, 55, 42, 1, 6, IIf(onnhR.Purpose = "7" And onnhR.PurposeText <> "", "(" & onnhR.PurposeText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            ' The third band (rows 56–61) holds three more single-choice groups in the same
            ' columns 3, 18 and 33.
            AddSpanSet(sprObj.ActiveSheet, 56, 3, 1, 5, " 7) 망   상", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            CheckBoxSet(sprObj.ActiveSheet, 57, 4, 1, 4, "있   다", strFont, IIf(onnhR.Delution = "1", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 58, 4, 1, 4, "없   다", strFont, IIf(onnhR.Delution = "2", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 59, 4, 1, 5, "모호하다", strFont, IIf(onnhR.Delution = "3", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 60, 4, 1, 4, "기   타", strFont, IIf(onnhR.Delution = "4", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")

            ' Codes "1" to "4" drive which row shows the text, with the usual
            ' blank-unless-selected-and-non-empty rule.
            AddSpanSet(sprObj.ActiveSheet, 57, 8, 1, 10, IIf(onnhR.Delution = "1" And onnhR.DelutionText <> "", "(" & onnhR.DelutionText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 58, 8, 1, 10, IIf(onnhR.Delution = "2" And onnhR.DelutionText <> "", "(" & onnhR.DelutionText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 59, 9, 1, 9, IIf(onnhR.Delution = "3" And onnhR.DelutionText <> "", "(" & onnhR.DelutionText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 60, 8, 1, 10, IIf(onnhR.Delution = "4" And onnhR.DelutionText <> "", "(" & onnhR.DelutionText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            ' The middle group of this band uses the same four-option layout as the group to its
            ' left, shifted to columns 19–32.
            AddSpanSet(sprObj.ActiveSheet, 56, 18, 1, 5, " 8) 환   청", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            CheckBoxSet(sprObj.ActiveSheet, 57, 19, 1, 4, "있   다", strFont, IIf(onnhR.Auditory = "1", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 58, 19, 1, 4, "없   다", strFont, IIf(onnhR.Auditory = "2", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 59, 19, 1, 5, "모호하다", strFont, IIf(onnhR.Auditory = "3", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 60, 19, 1, 4, "기   타", strFont, IIf(onnhR.Auditory = "4", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")

            ' The third option's text starts one column later, at 24, to fit its longer label.
            AddSpanSet(sprObj.ActiveSheet, 57, 23, 1, 10, IIf(onnhR.Auditory = "1" And onnhR.AuditoryText <> "", "(" & onnhR.AuditoryText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 58, 23, 1, 10, IIf(onnhR.Auditory = "2" And onnhR.AuditoryText <> "", "(" & onnhR.AuditoryText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 59, 24, 1, 9, IIf(onnhR.Auditory = "3" And onnhR.AuditoryText <> "", "(" & onnhR.AuditoryText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 60, 23, 1, 10, IIf(onnhR.Auditory = "4" And onnhR.AuditoryText <> "", "(" & onnhR.AuditoryText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            ' The right-hand group has five options, so it alone occupies row 61.
            AddSpanSet(sprObj.ActiveSheet, 56, 33, 1, 6, " 9) 지남력 장애", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            CheckBoxSet(sprObj.ActiveSheet, 57, 34, 1, 4, "시   간", strFont, IIf(onnhR.Recognize = "1", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 58, 34, 1, 4, "장   소", strFont, IIf(onnhR.Recognize = "2", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 59, 34, 1, 4, "사   람", strFont, IIf(onnhR.Recognize = "3", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 60, 34, 1, 4, "혼   돈", strFont, IIf(onnhR.Recognize = "4", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            ' Code "5" is the fifth option, in row 61.
            CheckBoxSet(sprObj.ActiveSheet, 61, 34, 1, 4, "없   다", strFont, IIf(onnhR.Recognize = "5", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")

            ' All five text cells share column 38 with extent 10, ending at column 47.
            AddSpanSet(sprObj.ActiveSheet, 57, 38, 1, 10, IIf(onnhR.Recognize = "1" And onnhR.RecognizeText <> "", "(" & onnhR.RecognizeText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 58, 38, 1, 10, IIf(onnhR.Recognize = "2" And onnhR.RecognizeText <> "", "(" & onnhR.RecognizeText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 59, 38, 1, 10, IIf(onnhR.Recognize = "3" And onnhR.RecognizeText <> "", "(" & onnhR.RecognizeText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 60, 38, 1, 10, IIf(onnhR.Recognize = "4" And onnhR.RecognizeText <> "", "(" & onnhR.RecognizeText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 61, 38, 1, 10, IIf(onnhR.Recognize = "5" And onnhR.RecognizeText <> "", "(" & onnhR.RecognizeText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            ' The "other" items lay their options horizontally in one row each instead of one
            ' option per row.
            AddSpanSet(sprObj.ActiveSheet, 62, 3, 1, 5, " 10) 기   타", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 63, 4, 1, 5, "· 현실 인식이", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            ' The three reality-awareness options sit at columns 10, 22 and 34 of row 63, each
            ' followed by its own text cell.
            CheckBoxSet(sprObj.ActiveSheet, 63, 10, 1, 3, "있다", strFont, IIf(onnhR.Actuality = "1", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 63, 22, 1, 3, "없다", strFont, IIf(onnhR.Actuality = "2", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 63, 34, 1, 5, "모호하다", strFont, IIf(onnhR.Actuality = "3", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            ' Only the text cell after the selected option is filled. For example, Actuality "3"
            ' shows its text at column 39, and the cells at 13 and 25 stay blank.
            AddSpanSet(sprObj.ActiveSheet, 63, 13, 1, 9, IIf(onnhR.Actuality = "1" And onnhR.ActualityText <> "", "(" & onnhR.ActualityText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 63, 25, 1, 9, IIf(onnhR.Actuality = "2" And onnhR.ActualityText <> "", "(" & onnhR.ActualityText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 63, 39, 1, 9, IIf(onnhR.Actuality = "3" And onnhR.ActualityText <> "", "(" & onnhR.ActualityText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            ' The prognosis-expectation row uses the same horizontal layout, with options at
            ' columns 14, 25 and 36.
            AddSpanSet(sprObj.ActiveSheet, 64, 4, 1, 9, "· 병의 예후에 대한 기대치", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            CheckBoxSet(sprObj.ActiveSheet, 64, 14, 1, 3, "높다", strFont, IIf(onnhR.Prognosis = "1", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 64, 25, 1, 3, "낮다", strFont, IIf(onnhR.Prognosis = "2", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 64, 36, 1, 3, "기타", strFont, IIf(onnhR.Prognosis = "3", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            ' Prognosis text cells start at 17, 28 and 39; the first two have extent 8 and the
            ' last 9, so the row ends at column 47.
            AddSpanSet(sprObj.ActiveSheet, 64, 17, 1, 8, IIf(onnhR.Prognosis = "1" And onnhR.PrognosisText <> "", "(" & onnhR.PrognosisText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 64, 28, 1, 8, IIf(onnhR.Prognosis = "2" And onnhR.PrognosisText <> "", "(" & onnhR.PrognosisText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 64, 39, 1, 9, IIf(onnhR.Prognosis = "3" And onnhR.PrognosisText <> "", "(" & onnhR.PrognosisText & ")", ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            ' The two guardian-related items return to one option per row (rows 66–74), with wide
            ' dash-prefixed text cells.
            AddSpanSet(sprObj.ActiveSheet, 65, 4, 1, 10, "· 보호자의 환자에 대한 태도", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            CheckBoxSet(sprObj.ActiveSheet, 66, 5, 1, 5, "과잉보호", strFont, IIf(onnhR.Protector = "1", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 67, 5, 1, 5, "간   섭", strFont, IIf(onnhR.Protector = "2", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 68, 5, 1, 5, "무 관 심", strFont, IIf(onnhR.Protector = "3", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 69, 5, 1, 5, "기   타", strFont, IIf(onnhR.Protector = "4", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            ' Dash-prefixed text cells start at column 11 with extent 37, reaching column 47, one
            ' column past the checkbox labels that end at column 9.
            AddSpanSet(sprObj.ActiveSheet, 66, 11, 1, 37, IIf(onnhR.Protector = "1" And onnhR.ProtectorText <> "", "- " & onnhR.ProtectorText, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 67, 11, 1, 37, IIf(onnhR.Protector = "2" And onnhR.ProtectorText <> "", "- " & onnhR.ProtectorText, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 68, 11, 1, 37, IIf(onnhR.Protector = "3" And onnhR.ProtectorText <> "", "- " & onnhR.ProtectorText, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 69, 11, 1, 37, IIf(onnhR.Protector = "4" And onnhR.ProtectorText <> "", "- " & onnhR.ProtectorText, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            ' The guardian-understanding group uses the same one-row-per-option layout in rows
            ' 71–74.
            AddSpanSet(sprObj.ActiveSheet, 70, 4, 1, 10, "· 보호자의 병에 대한 인식", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            CheckBoxSet(sprObj.ActiveSheet, 71, 5, 1, 5, "충분하다", strFont, IIf(onnhR.SkRecognize = "1", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 72, 5, 1, 5, "보통이다", strFont, IIf(onnhR.SkRecognize = "2", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 73, 5, 1, 5, "부족하다", strFont, IIf(onnhR.SkRecognize = "3", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 74, 5, 1, 9, "전혀 이해하지 못한다", strFont, IIf(onnhR.SkRecognize = "4", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            AddSpanSet(sprObj.ActiveSheet, 71, 11, 1, 37, IIf(onnhR.SkRecognize = "1" And onnhR.SkRecognizeText <> "", "- " & onnhR.SkRecognizeText, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 72, 11, 1, 37, IIf(onnhR.SkRecognize = "2" And onnhR.SkRecognizeText <> "", "- " & onnhR.SkRecognizeText, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 73, 11, 1, 37, IIf(onnhR.SkRecognize = "3" And onnhR.SkRecognizeText <> "", "- " & onnhR.SkRecognizeText, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            ' The fourth option has a nine-column label, so its text starts at column 14 with
            ' extent 34, still ending at column 47.
            AddSpanSet(sprObj.ActiveSheet, 74, 14, 1, 34, IIf(onnhR.SkRecognize = "4" And onnhR.SkRecognizeText <> "", "- " & onnhR.SkRecognizeText, ""), strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            ' The post-discharge item is free text only, with no code or checkbox.
            AddSpanSet(sprObj.ActiveSheet, 75, 4, 1, 10, "· 퇴원 후에 하고 싶은 일 :", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            ' The wrapping multiline type is set on the anchor cell at column 14 before the
            ' future-plans text is written.
            With sprObj.ActiveSheet.Cells(75, 14)
                Dim tbcText As New TextCellType
                tbcText.Multiline = True
                tbcText.WordWrap = True
                .CellType = tbcText
            End With
            ' Unlike the other multiline fields, this span is one row tall, so wrapped text is
            ' limited by that row's 27-point height.
            AddSpanSet(sprObj.ActiveSheet, 75, 14, 1, 34, onnhR.Future, strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Top)

            ' The education heading spans columns 1–24. The patient belongings table occupies
            ' columns 25–48 on the same rows.
            AddSpanSet(sprObj.ActiveSheet, 76, 1, 1, 24, "◁ 입원시 간호 및 교육내용 ▷", strFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' Ten education items fill rows 77–86, one checkbox each.
            For k = 0 To 9
                Dim RowString As String() = {"입원 준비 물품", "식사시간", "보호자 면회 안내", "전화사용 안내",
                                             "욕실 사용시간 안내", "위험물품 개인소지 금지", "흡연규칙", "권익체계 설명", "치료시간 안내", "기타병실 규칙 안내"}

                ' InCheck is read at indexes 0 to 9, so the array needs at least ten elements.
                ' Each item is ticked only when its element is "1".
                CheckBoxSet(sprObj.ActiveSheet, 77 + k, 3, 1, 20, RowString(k), strFont, IIf(onnhR.InCheck(k) = "1", True, False), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            Next
            ' The vertical caption for the belongings table runs down column 25 over rows 77–85.
            ' The empty string at index 4 leaves row 81 blank, splitting the caption into two
            ' words.
            For k = 0 To 8
                Dim RowString As String() = {"환", "자", "사", "물", "", "보", "관", "상", "태"}
                ' The caption cells share width 2 (columns 25–26), and the table body starts at
                ' column 27.
                AddSpanSet(sprObj.ActiveSheet, 77 + k, 25, 1, 2, RowString(k), strFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Next

            ' The table header spans two rows (76–77), so data rows begin at 78. Its column bands
            ' start at 27, 36, 39, 42 and 45, matching the vertical borders drawn later.
            AddSpanSet(sprObj.ActiveSheet, 76, 27, 2, 9, "품목", strFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 76, 36, 2, 3, "환자", strFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 76, 39, 2, 3, "병원", strFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 76, 42, 2, 3, "귀가", strFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 76, 45, 2, 4, "비  고", strFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

            ' Four item names are fixed text; the fifth row takes its name from the record.
            AddSpanSet(sprObj.ActiveSheet, 78, 27, 1, 9, "사복/신발", strFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 79, 27, 1, 9, "현금/CD카드", strFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 80, 27, 1, 9, "귀금속/시계", strFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 81, 27, 1, 9, "신분증", strFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' Echeck(0) supplies the item name for the last table row, while elements 1–4 fill
            ' that row's columns.
            AddSpanSet(sprObj.ActiveSheet, 82, 27, 1, 9, onnhR.Echeck(0), strFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' Fills the four value columns of each item row. Column = 33 + i * 3 gives 36, 39, 42
            ' and 45 for i = 1 to 4, matching the header columns.
            For i = 1 To 4
                Dim strCan As Integer
                ' The last column gets extent 4 instead of 3 so that 45 + 4 - 1 reaches column 48,
                ' the form's right edge.
                If i = 4 Then strCan = 4 Else strCan = 3
                ' Index 0 of the first four row arrays is never read, so only elements 1–4 of
                ' those arrays appear.
                AddSpanSet(sprObj.ActiveSheet, 78, 33 + (i * 3), 1, strCan, onnhR.Acheck(i), Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, 79, 33 + (i * 3), 1, strCan, onnhR.Bcheck(i), Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, 80, 33 + (i * 3), 1, strCan, onnhR.Ccheck(i), Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, 81, 33 + (i * 3), 1, strCan, onnhR.Dcheck(i), Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                ' The fifth row draws from Echeck(1) to Echeck(4) here and Echeck(0) above, so
                ' Echeck needs at least five elements.
                AddSpanSet(sprObj.ActiveSheet, 82, 33 + (i * 3), 1, strCan, onnhR.Echeck(i), Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Next

            ' The signature line sits on row 87, below the last table row 86.
            AddSpanSet(sprObj.ActiveSheet, 87, 3, 1, 6, "환자 및 보호자 :", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 87, 9, 1, 16, onnhR.BohojaSign, strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 87, 26, 1, 4, "간 호 사 :", strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 87, 30, 1, 13, onnhR.Nurse, strFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            ' This fixed marker is right-aligned in the layout at columns 45–48, after the nurse
            ' name, which ends at column 42.
            AddSpanSet(sprObj.ActiveSheet, 87, 45, 1, 4, "( 인 )", strFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

            ' Borders come last so they wrap the finished content. This call boxes page 1's body
            ' from row 6 to row 40, across columns 1 to 48.
            BorderSet(sprObj.ActiveSheet, 6, 1, 40, 48, Nothing, True, True, True, True)
            ' A single-row call on row 22, the last row of part (i), with only the final flag set,
            ' separating part (i) from part (ii).
            BorderSet(sprObj.ActiveSheet, 22, 1, 22, 48, Nothing, False, False, False, True)
            ' A single-column call on column 3 from row 6 to row 40, with only the first flag set,
            ' dividing the vertical part titles in columns 1–2 from the body.
            BorderSet(sprObj.ActiveSheet, 6, 3, 40, 3, Nothing, True, False, False, False)

            ' Boxes the whole of page 2, rows 42 to 87, with the same flags as the page 1 box.
            BorderSet(sprObj.ActiveSheet, 42, 1, 87, 48, Nothing, True, True, True, True)
            ' Rows 75 and 86 get a rule: one closes the assessment section before the education
            ' area, the other closes the last table/checklist row above the signature line.
            Dim int_Array As Integer() = New Integer(1) {75, 86}
            For Each int_Item As Integer In int_Array
                ' Each of these rules uses the single-row form with only the final flag set,
                ' spanning columns 1 to 48.
                BorderSet(sprObj.ActiveSheet, int_Item, 1, int_Item, 48, Nothing, False, False, False, True)
            Next

            ' The title divider on page 2 stops at row 75, since the education and belongings area
            ' below it has no vertical part title.
            BorderSet(sprObj.ActiveSheet, 42, 3, 75, 3, Nothing, True, False, False, False)
            ' The rule on row 61 starts at column 3, so it does not cut through the vertical title
            ' column, and marks the end of the third checkbox band.
            BorderSet(sprObj.ActiveSheet, 61, 3, 61, 48, Nothing, False, False, False, True)

            ' Rules off the education heading row across columns 1–24 only, leaving the belongings
            ' header cells to their own borders.
            BorderSet(sprObj.ActiveSheet, 76, 1, 76, 24, Nothing, False, False, False, True)
            ' This vertical at column 25 runs from row 76 to the signature row 87, separating the
            ' education checklist from the belongings table.
            BorderSet(sprObj.ActiveSheet, 76, 25, 87, 25, Nothing, True, False, False, False)
            ' These column positions match the belongings header bands, so each vertical falls
            ' between two of them.
            Dim int_Array2 As Integer() = New Integer(4) {27, 36, 39, 42, 45}
            For Each int_Item As Integer In int_Array2
                ' Verticals run from row 76 to row 86, stopping above the signature row.
                BorderSet(sprObj.ActiveSheet, 76, int_Item, 86, int_Item, Nothing, True, False, False, False)
            Next
            ' Rows 77 through 85 each get a horizontal rule across columns 27–48. Row 86 already
            ' has a full-width rule from the earlier loop.
            For i = 77 To 85
                ' Rule lines start at column 27 so the vertical caption in columns 25–26 stays
                ' unbroken.
                BorderSet(sprObj.ActiveSheet, i, 27, i, 48, Nothing, False, False, False, True)
            Next
        End With

        ' Resumes the layout suspended at the start. The disposal check skips that call when the
        ' control no longer exists, which the existing note ties to closing the window mid-update.
        If Not sprObj Is Nothing Then    '//스프레드 업데이트 중일때 종료누르면 내려주는 코드
            ' IsDisposed is tested before ResumeLayout so the call is never made on a disposed
            ' control.
            If sprObj.IsDisposed = False Then sprObj.ResumeLayout()
        End If
    End Sub

End Class
