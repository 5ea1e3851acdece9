' Builds a printable admission-and-discharge form on a Spread sheet for the current patient.
' Identity fields come from PatientRecord and everything else from the passed record. Two local
' lambdas do the work that needs processing: one reshapes eight-character dates and one looks up a
' department name in the database. The sheet is filled top to bottom in fixed order: header,
' admission data, diagnosis and procedure tables, outcome checkboxes and signatures. The final
' border pass depends on those same fixed row and column positions. Layout is suspended for the
' whole fill and resumed at the end.
Option Explicit On
Imports FarPoint.Win.Spread
Imports pelnodexModCommon.modCommon
Imports pelnodexModels
Imports pelnodexModComSpread.modComSpread
Imports FarPoint.Win.Spread.CellType
Imports pelnodexCalculateStructure
Imports pelnodexConstant.constMedic
Imports Newtonsoft.Json
Imports pelnodexChPrint

Partial Public Class clsSprDisp

    Private Sub ssaadFormDisplay_sub(sprObj As FpSpread, oaadR As emrSsaadRecord)
        ' Layout stays suspended while dozens of cells are written, so the control is not re-laid
        ' out after each one; the matching ResumeLayout is the last statement.
        sprObj.SuspendLayout()

        ' One font instance is shared by every ordinary label and value; only the titles and
        ' section headings create their own larger bold fonts.
        Dim FontForm As Font = New System.Drawing.Font("돋움", 11)
        ' Sign and WorkID are handed to SignLoad_member by reference to receive a signer's image
        ' and name, and are reused for both signature blocks.
        Dim Sign As Image = Nothing
        Dim WorkID As String = ""
        ' Returns "" unless the input is exactly eight characters, and also returns "" for any
        ' eight-character value starting with "0001". Otherwise it inserts dots after the fourth
        ' and sixth characters, so "12345678" becomes "1234.56.78". A Nothing input compares equal
        ' to "" and so also yields "".
        Dim DateFormat =
                Function(Ymd As String) As String
                    Dim [reTurn] As String
                    If Ymd <> "" AndAlso Len(Ymd) = 8 Then
                        If Microsoft.VisualBasic.Left(Ymd, 4) = "0001" Then
                            [reTurn] = ""
                        Else
                            [reTurn] = Microsoft.VisualBasic.Mid(Ymd, 1, 4) & "." & Microsoft.VisualBasic.Mid(Ymd, 5, 2) & "." & Microsoft.VisualBasic.Mid(Ymd, 7, 2)
                        End If
                    Else
                        [reTurn] = ""
                    End If
                    Return [reTurn]
                End Function

        ' Runs one query per call against the kt table, matching codes that start with '16' and
        ' end with the given two characters. It returns the trimmed kt_myung of the first matching
        ' row, or "" when nothing matches; it is called once for each transfer entry.
        Dim KwamokNameSeek =
            Function(Kcode As String) As String
                Dim SQL As String
                Dim AdoRes As DataTable
                Dim returnString As String = ""
                SQL = " SELECT kt_myung FROM kt "
                SQL += ControlChars.Lf & " WHERE left(kt_code,2) = '16'"
                ' Appending "" turns a Nothing code into an empty string before it is escaped into
                ' the SQL text.
                SQL += ControlChars.Lf & " AND right(kt_code, 2) = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Kcode & "") & "'"
                AdoRes = My_SELECT(DbConnection, SQL, WSREC.DBDir)
                If AdoRes.Rows.Count > 0 Then
                    ' Only the first row is read even if several codes share the same last two
                    ' characters.
                    returnString = Trim(AdoRes.Select()(0).Item("kt_myung")) & ""
                End If
                AdoRes = Nothing
                Return returnString
            End Function

        With sprObj.ActiveSheet
            ' Row 35 is the last row the sheet can hold; the content written below uses rows up to
            ' 33.
            .RowCount = 36
            .HorizontalGridLine = New GridLine(GridLineType.None)
            .VerticalGridLine = New GridLine(GridLineType.None)
            .PrintInfo.Margin.Left = 10
            .PrintInfo.Margin.Right = 10
            .PrintInfo.Margin.Top = 10
            .PrintInfo.Margin.Bottom = 10
            .PrintInfo.Orientation = PrintOrientation.Portrait
            .Rows(1, 5).Height = 25
            .Rows(6, 34).Height = 40
            ' Writes a blank into row 0, column 49, one column past the widest span used below
            ' (48), so the sheet holds content across the full form width.
            .Cells(0, 49).Value = " "
            ' Arguments run row, column, row span, column span. Each title sits at column 17 and
            ' spans 31 columns (17 to 47), to the right of the identity block that occupies
            ' columns 1 to 16.
            AddSpanSet(sprObj.ActiveSheet, 1, 17, 2, 31, "입 퇴 원 기 록 지", New System.Drawing.Font("돋움", 16, FontStyle.Bold), CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 3, 17, 2, 31, "ADMIISSION AND DISCHARGE", New System.Drawing.Font("돋움", 16, FontStyle.Bold), CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

            AddSpanSet(sprObj.ActiveSheet, 5, 17, 1, 3, "주 소 :", FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 5, 20, 1, 28, oaadR.Juso, FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            ' Each label spans columns 1 to 4 and its value columns 5 to 16. That matches the box
            ' drawn later by the first BorderSet over rows 1 to 5 and columns 1 to 16.
            AddSpanSet(sprObj.ActiveSheet, 1, 1, 1, 4, "등록번호 :", FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 1, 5, 1, 12, PatientRecord.Chart, FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 2, 1, 1, 4, "수진자명 :", FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 2, 5, 1, 12, PatientRecord.CSuname, FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 3, 1, 1, 4, "주민번호 :", FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 3, 5, 1, 12, vbFormat(wjJuminSeek(PatientRecord.Chart, ""), "000000-0000000"), FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 4, 1, 1, 3, "나이 :", FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 4, 4, 1, 5, PatientRecord.Age, FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 4, 9, 1, 3, "성별 :", FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 4, 12, 1, 5, PatientRecord.Sex, FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            AddSpanSet(sprObj.ActiveSheet, 5, 1, 1, 3, "병동 :", FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            ' Ward is the first character of bsCode and room is characters four to seven, so
            ' "ABCDEFG" shows "A" and "DEFG"; a code shorter than four characters leaves the room
            ' empty.
            AddSpanSet(sprObj.ActiveSheet, 5, 4, 1, 5, Mid(PatientRecord.bsCode, 1, 1), FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 5, 9, 1, 3, "병실 :", FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 5, 12, 1, 5, Mid(PatientRecord.bsCode, 4, 4), FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            ' The two admission checkboxes are complementary: Jaeib = "1" ticks the first, and any
            ' other value, including empty, ticks the second, so exactly one is always ticked.
            CheckBoxSet(sprObj.ActiveSheet, 6, 2, 1, 4, "재입원", FontForm, CBool(IIf(oaadR.Jaeib = "1", True, False)), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 6, 9, 1, 3, "입원", FontForm, CBool(IIf(oaadR.Jaeib <> "1", True, False)), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            ' Each of the eight checkboxes in this row is ticked only when Yuhyung equals its own
            ' two-digit code. At most one is ticked, and a value matching none of the codes leaves
            ' all eight clear.
            CheckBoxSet(sprObj.ActiveSheet, 6, 15, 1, 3, "보험", FontForm, CBool(IIf(oaadR.Yuhyung = "04", True, False)), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 6, 21, 1, 3, "급여", FontForm, CBool(IIf(oaadR.Yuhyung = "05", True, False)), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 6, 27, 1, 3, "일반", FontForm, CBool(IIf(oaadR.Yuhyung = "06", True, False)), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 6, 33, 1, 3, "자보", FontForm, CBool(IIf(oaadR.Yuhyung = "07", True, False)), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 6, 39, 1, 3, "산재", FontForm, CBool(IIf(oaadR.Yuhyung = "08", True, False)), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 6, 45, 1, 3, "기타", FontForm, CBool(IIf(oaadR.Yuhyung = "09", True, False)), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")

            AddSpanSet(sprObj.ActiveSheet, 7, 2, 1, 4, "입원일자 :", FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 7, 6, 1, 5, DateFormat(oaadR.IbYmd), FontForm, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

            AddSpanSet(sprObj.ActiveSheet, 7, 20, 1, 4, "퇴원일자 :", FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 7, 24, 1, 5, DateFormat(oaadR.Teymd), FontForm, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

            AddSpanSet(sprObj.ActiveSheet, 7, 38, 1, 4, "재원일수 :", FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            ' The day count is shown as stored on the record; nothing here derives it from the two
            ' dates.
            AddSpanSet(sprObj.ActiveSheet, 7, 42, 1, 3, oaadR.Ilsu, FontForm, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

            AddSpanSet(sprObj.ActiveSheet, 8, 2, 1, 4, "전과일자 :", FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 8, 6, 1, 5, DateFormat(oaadR.Junymd1), FontForm, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

            ' The department name is looked up in two steps: KwamokSeek resolves a code from the
            ' transfer entry and its date, then KwamokNameSeek turns that code into the displayed
            ' name.
            AddSpanSet(sprObj.ActiveSheet, 8, 11, 1, 14, KwamokNameSeek(KwamokSeek(DbConnection, oaadR.Junjin1, oaadR.Junymd1)), FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            AddSpanSet(sprObj.ActiveSheet, 8, 25, 1, 4, "전과일자 :", FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 8, 29, 1, 5, DateFormat(oaadR.Junymd2), FontForm, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

            AddSpanSet(sprObj.ActiveSheet, 8, 34, 1, 14, KwamokNameSeek(KwamokSeek(DbConnection, oaadR.Junjin2, oaadR.Junymd2)), FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            AddSpanSet(sprObj.ActiveSheet, 9, 2, 1, 5, "연고자 성명 :", FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 9, 7, 1, 18, oaadR.Boname, FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 9, 26, 1, 3, "전 화 :", FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 9, 29, 1, 19, TelDisplay(oaadR.Botel), FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            AddSpanSet(sprObj.ActiveSheet, 10, 2, 1, 5, "연고자 주소 :", FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 10, 7, 1, 41, oaadR.Bojuso, FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            AddSpanSet(sprObj.ActiveSheet, 11, 2, 2, 35, "Final Diagnosis", New System.Drawing.Font("돋움", 13, FontStyle.Bold), CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 11, 37, 2, 11, "Code", New System.Drawing.Font("돋움", 13, FontStyle.Bold), CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' Fills rows 13 to 18 with numbers 1 to 6, and reads Skmyung and Skcode at indices 1
            ' to 6, so the record's arrays must accept those indices. The name spans columns 3 to
            ' 36 and the code columns 37 to 48.
            For i As Integer = 1 To 6
                AddSpanSet(sprObj.ActiveSheet, 12 + i, 1, 1, 2, CStr(i), FontForm, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, 12 + i, 3, 1, 34, oaadR.Skmyung(i), FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, 12 + i, 37, 1, 12, oaadR.Skcode(i), FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            Next i

            AddSpanSet(sprObj.ActiveSheet, 19, 2, 2, 35, "Diagnosis And Therapeutic Procedures", New System.Drawing.Font("돋움", 13, FontStyle.Bold), CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' Same layout for two procedure rows, 21 and 22, reading Sumyung and Sucode at indices
            ' 1 and 2.
            For i As Integer = 1 To 2
                AddSpanSet(sprObj.ActiveSheet, 20 + i, 1, 1, 2, CStr(i), FontForm, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, 20 + i, 3, 1, 34, oaadR.Sumyung(i), FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
                AddSpanSet(sprObj.ActiveSheet, 20 + i, 37, 1, 12, oaadR.Sucode(i), FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            Next i
            AddSpanSet(sprObj.ActiveSheet, 23, 2, 1, 4, "Result :", FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            ' Each outcome flag below is ticked only for the exact value "1"; these checkboxes are
            ' independent, so several can be ticked together.
            CheckBoxSet(sprObj.ActiveSheet, 23, 7, 1, 9, "Recover", FontForm, CBool(IIf(oaadR.Recov = "1", True, False)), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 23, 23, 1, 9, "improved", FontForm, CBool(IIf(oaadR.Impro = "1", True, False)), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 23, 39, 1, 9, "Not improved", FontForm, CBool(IIf(oaadR.Notimpro = "1", True, False)), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 23, 7, 1, 9, "Recover", FontForm, CBool(IIf(oaadR.Recov = "1", True, False)), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")

            CheckBoxSet(sprObj.ActiveSheet, 24, 7, 1, 9, "Not treated in hospital", FontForm, CBool(IIf(oaadR.Nottrea = "1", True, False)), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 24, 23, 1, 9, "Discharged against", FontForm, CBool(IIf(oaadR.Disagain = "1", True, False)), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 24, 39, 1, 9, "Discharged moribund", FontForm, CBool(IIf(oaadR.Dismori = "1", True, False)), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")

            AddSpanSet(sprObj.ActiveSheet, 25, 2, 1, 4, "Infection :", FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            CheckBoxSet(sprObj.ActiveSheet, 25, 7, 1, 9, "Infection in hospital", FontForm, CBool(IIf(oaadR.Infehos = "1", True, False)), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 25, 23, 1, 9, "Post-op, infection", FontForm, CBool(IIf(oaadR.Post = "1", True, False)), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 25, 39, 1, 9, "Infection on admission", FontForm, CBool(IIf(oaadR.Infeadmi = "1", True, False)), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")

            AddSpanSet(sprObj.ActiveSheet, 26, 2, 1, 4, "Death :", FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            CheckBoxSet(sprObj.ActiveSheet, 26, 7, 1, 9, "Under 48 hrs.", FontForm, CBool(IIf(oaadR.Under48 = "1", True, False)), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 26, 23, 1, 9, "Over 48 hrs.", FontForm, CBool(IIf(oaadR.Over48 = "1", True, False)), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 26, 39, 1, 9, "Neonatal death", FontForm, CBool(IIf(oaadR.Neon = "1", True, False)), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")

            CheckBoxSet(sprObj.ActiveSheet, 27, 7, 1, 9, "Maternal death", FontForm, CBool(IIf(oaadR.Mater = "1", True, False)), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 27, 23, 1, 9, "Within 10 days POD", FontForm, CBool(IIf(oaadR.Within = "1", True, False)), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")

            CheckBoxSet(sprObj.ActiveSheet, 28, 7, 1, 9, "Anesthesia death", FontForm, CBool(IIf(oaadR.Anest = "1", True, False)), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 28, 23, 1, 9, "After 10 days POD", FontForm, CBool(IIf(oaadR.After = "1", True, False)), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 28, 39, 1, 9, "Autopsy :", FontForm, CBool(IIf(oaadR.Autopsy = "1", True, False)), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            ' The Yes and No boxes also require Autopsy = "1". When Autopsy is anything else, both
            ' stay clear whatever Yesno holds, and a Yesno other than "1" or "0" also leaves both
            ' clear.
            CheckBoxSet(sprObj.ActiveSheet, 29, 41, 1, 3, "Yes", FontForm, CBool(IIf(oaadR.Autopsy = "1" AndAlso oaadR.Yesno = "1", True, False)), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")
            CheckBoxSet(sprObj.ActiveSheet, 29, 45, 1, 3, "No", FontForm, CBool(IIf(oaadR.Autopsy = "1" AndAlso oaadR.Yesno = "0", True, False)), CellHorizontalAlignment.Left, CellVerticalAlignment.Center, "L")

            AddSpanSet(sprObj.ActiveSheet, 30, 2, 1, 5, "Follow up", FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 30, 10, 1, 5, DateFormat(oaadR.Folymd), FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 31, 2, 1, 8, "Staff physician's sign", FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            ' The lookup is skipped for an empty staff code. When SignLoad_member returns False,
            ' the name and image cells are left blank while the caption stays.
            If oaadR.Staff <> "" AndAlso SignLoad_member(oaadR.Staff, WorkID, Sign, DicUserSign) Then
                AddSpanSet(sprObj.ActiveSheet, 31, 10, 1, 6, WorkID, FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
                ImageSet(sprObj.ActiveSheet, 31, 16, 1, 2, Sign)
                ' The shared variables are cleared after use, so nothing from the staff signer is
                ' still in them when the records-administrator block runs.
                WorkID = ""
                Sign = Nothing
            End If

            AddSpanSet(sprObj.ActiveSheet, 32, 2, 1, 7, "Record Completed", FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 32, 10, 1, 5, DateFormat(oaadR.Recymd), FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 32, 35, 1, 5, "R. R. A. sign", FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            ' Same pattern as the staff signature, placed at columns 40 to 45 for the name and 46
            ' to 47 for the image.
            If oaadR.Rra <> "" AndAlso SignLoad_member(oaadR.Rra, WorkID, Sign, DicUserSign) Then
                AddSpanSet(sprObj.ActiveSheet, 32, 40, 1, 6, WorkID, FontForm, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
                ImageSet(sprObj.ActiveSheet, 32, 46, 1, 2, Sign)
                WorkID = ""
                Sign = Nothing
            End If
            ' A blank in row 33, column 0 marks the bottom of the bordered area, which runs
            ' through row 33.
            .Cells(33, 0).Value = " "
            ' The header box and the main box below set different combinations of BorderSet's four
            ' edge flags, so they frame different sides of rows 1 to 5 and rows 6 to 33.
            BorderSet(sprObj.ActiveSheet, 1, 1, 5, 16, Nothing, True, True, True, False)
            BorderSet(sprObj.ActiveSheet, 6, 1, 33, 48, Nothing, True, False, True, True)
            ' Each listed row gets a single-edge line, with only the last flag set. The Select
            ' below picks how far across the line runs.
            Dim rowNo() As Integer = {5, 8, 10, 12, 13, 14, 15, 16, 17, 18, 20, 21, 22, 31, 32}
            For i As Integer = 0 To rowNo.Length - 1
                Dim row = rowNo(i)
                Dim startCol As Integer
                Dim endCol As Integer
                ' Example: row 15 falls in 13 To 17, so its line runs from column 3 to 48 and
                ' starts after the number column. Row 12 falls to Case Else and spans the full
                ' width from 1 to 48. Row 31 runs from 10 to 15, exactly under the staff signer's
                ' name cell, and row 32 runs from 40 to 45, under the records-administrator name
                ' cell.
                Select Case row
                    Case 10
                        startCol = 2
                        endCol = 47
                    Case 13 To 17, 21
                        startCol = 3
                        endCol = 48
                    Case 31
                        startCol = 10
                        endCol = 15
                    Case 32
                        startCol = 40
                        endCol = 45
                    Case Else
                        startCol = 1
                        endCol = 48
                End Select
                BorderSet(sprObj.ActiveSheet, row, startCol, row, endCol, Nothing, False, False, False, True)
            Next i
            ' Columns 3 and 37 are where the name and code spans begin. A line at each, over rows
            ' 13 to 18 and 21 to 22, separates the number, name and code columns of both tables.
            Dim colNo() As Integer = {3, 37}
            For k As Integer = 0 To colNo.Length - 1
                Dim col = colNo(k)
                BorderSet(sprObj.ActiveSheet, 13, col, 18, col, Nothing, True, False, False, False)

                BorderSet(sprObj.ActiveSheet, 21, col, 22, col, Nothing, True, False, False, False)
            Next k

        End With
        ' ResumeLayout runs only while the control still exists and has not been disposed;
        ' otherwise layout stays suspended.
        If sprObj IsNot Nothing AndAlso Not sprObj.IsDisposed Then sprObj.ResumeLayout()
    End Sub

End Class
