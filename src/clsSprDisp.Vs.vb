' Builds a printable vital-sign sheet for the patient in Me.PatientRecord over a date range.
' vsFormDisplay reads the vs rows for that chart and range. It calls vsFormHeaderDisplay once to
' lay out the title, patient details and column headers in rows 0–7. It then buffers rows one date
' at a time and hands each finished day to vsFormDisplay_sub. When the caller passes no spread,
' one is created with SpreadMake and printed with SpreadPrint at the end. printBigo widens the
' layout by a two-column remarks block, which moves the Sign column and the right border.
Imports pelnodexModCommon
Imports pelnodexModComSpread

Partial Public Class clsSprDisp

    ''' <summary>
    ''' Returns False when the query finds no rows or the spread is disposed mid-run, otherwise
    ''' True; nothing is drawn when no rows exist.
    ''' </summary>
    Public Function vsFormDisplay(sprObj As FarPoint.Win.Spread.FpSpread, Symd As String, Eymd As String, Optional Yuhyung As String = "", Optional Jinchal As String = "", Optional printBigo As Boolean = False) As Boolean
        '혈압 및 활력 징후 

        Dim strSql As String = " SELECT * FROM vs "
        ' Each value first has backslashes doubled and then single quotes doubled before it goes
        ' inside a quoted literal; for example, O'Neil becomes O''Neil.
        strSql += vbLf + " WHERE vs_chart = '" & Replace(Replace(Me.PatientRecord.Chart, "\", "\\"), "'", "''") & "' "
        ' vs_ymd is compared as text, so the inclusive range only behaves like a date range when
        ' Symd, Eymd and vs_ymd share the same fixed-width eight-digit form that the later formats
        ' assume.
        strSql += vbLf + " AND vs_ymd >= '" & Replace(Replace(Symd, "\", "\\"), "'", "''") & "' "
        strSql += vbLf + " AND vs_ymd <= '" & Replace(Replace(Eymd, "\", "\\"), "'", "''") & "' "
        ' Rows with vs_dc = '1' are left out; under SQL rules a NULL vs_dc also fails the <> test
        ' and is left out.
        strSql += vbLf + " AND vs_dc <> '1' "
        ' Sorting by vs_ymd first is required, because the loop flushes a group whenever the next
        ' row's date differs, so all rows of one date must be adjacent.
        strSql += vbLf + " ORDER BY vs_ymd, vs_time ASC, vs_auto ASC "

        Dim dt As DataTable = My_SELECT(DbConnection, strSql, WSREC.DBDir)

        ' An empty result is disposed and reported as False before any spread is created or any
        ' header is drawn.
        If dt.Rows.Count = 0 Then
            dt.Dispose()
            dt = Nothing

            Return False
        End If

        ' The flag remembers whether the caller supplied no spread; the same flag later decides
        ' whether SpreadPrint runs, so a caller-supplied spread is filled but not printed here.
        Dim flagSprClear As Boolean = (sprObj Is Nothing)

        If flagSprClear Then
            SpreadMake(sprObj)
        End If

        ' The buffer is used from index 1: the count is raised before ReDim Preserve sets the
        ' upper bound to it, so slot 0 stays empty. For example, the third row of a day gives
        ' vsDataCnt = 3 and slots 0..3, with data in 1..3.
        Dim vsData() As emrVitalRecord = Nothing
        Dim vsDataCnt As Integer = 0

        ' Header rows are laid out once, before any data row is handled.
        vsFormHeaderDisplay(sprObj, Symd, Eymd, printBigo)

        For i As Integer = 0 To dt.Rows.Count - 1
            ' Checked on every pass because control returns to the UI between days, and the spread
            ' may have been closed in that gap; in that case nothing is printed and False is
            ' returned.
            If sprObj Is Nothing OrElse sprObj.IsDisposed Then
                dt.Dispose()
                dt = Nothing

                Return False
            End If

            Dim dRow As DataRow = dt.Rows(i)
            Dim dRowNext As DataRow = Nothing

            ' Look-ahead row used only to detect a date change; it stays Nothing on the last row.
            If i < dt.Rows.Count - 1 Then
                dRowNext = dt.Rows(i + 1)
            End If

            vsDataCnt += 1

            ReDim Preserve vsData(vsDataCnt)

            With vsData(vsDataCnt)
                ' Concatenating with "" turns DBNull into an empty string before Trim, so null
                ' columns arrive as "" rather than raising an error.
                .Chart = Trim(dRow("vs_chart") & "")
                .RecordDate = Trim(dRow("vs_ymd") & "")
                .bsCode = Trim(dRow("vs_bscode") & "")
                .AdmissionDate = Trim(dRow("vs_ibymd") & "")
                .vsTime = Trim(dRow("vs_time") & "")
                .Nurse = Trim(dRow("vs_nurse") & "")
                .Hulap1 = Trim(dRow("vs_hulap1") & "")
                .Hulap2 = Trim(dRow("vs_hulap2") & "")
                .Maekbak = Trim(dRow("vs_maekbak") & "")
                .Hohup = Trim(dRow("vs_hohup") & "")
                .Cheon = Trim(dRow("vs_cheon") & "")
                .Weight = Trim(dRow("vs_weight") & "")
                .Height = Trim(dRow("vs_height") & "")
                .Bmi = Trim(dRow("vs_bmi") & "")
                .Glucose = Trim(dRow("vs_glucose") & "")
                .SPO2 = Trim(dRow("vs_spo2") & "")
                .inTake = Trim(dRow("vs_intake") & "")
                .Urine = Trim(dRow("vs_urine") & "")
                .Stools = Trim(dRow("vs_stools") & "")
                .Fluids = Trim(dRow("vs_fluids") & "")
                .Blood = Trim(dRow("vs_blood") & "")
                .Aspiration = Trim(dRow("vs_aspiration") & "")
                .Drainage = Trim(dRow("vs_drainage") & "")
                .Vomitus = Trim(dRow("vs_vomitus") & "")
                .Username = Trim(dRow("vs_username") & "")
                ' OtherNotes is filled from vs_etc4.
                .OtherNotes = Trim(dRow("vs_etc4") & "")
                ' The signature image is kept only when the column is non-null, holds at least 16
                ' bytes, and does not decode to the text "0" under the default encoding. A 10-byte
                ' blob, for example, becomes Nothing.
                If dRow.IsNull("vs_insign") = False Then
                    .signFile = dRow("vs_insign")
                    If .signFile.Length < 16 Then
                        .signFile = Nothing
                    End If

                    If Not .signFile Is Nothing AndAlso System.Text.Encoding.Default.GetString(.signFile) = "0" Then
                        .signFile = Nothing
                    End If
                End If
            End With

            ' A day is flushed at the last row or when the next row has another date. For dates A,
            ' A, B, the first row is not flushed, the second is flushed because B follows, and the
            ' third is flushed because it is last.
            Dim printFlag As Boolean = False

            If dRowNext Is Nothing Then
                printFlag = True
            Else
                If vsData(vsDataCnt).RecordDate <> Trim(dRowNext("vs_ymd") & "") Then
                    printFlag = True
                End If
            End If

            If printFlag = True Then
                ' Val turns the digit string into a number, which the pattern then splits into
                ' year, month and day for the progress label; text without leading digits shows as
                ' zeros.
                lblProgress_Read(Format(Val(vsData(vsDataCnt).RecordDate), "(0000년 00월 00일)"))
                ' The whole buffer, including the empty slot 0, is passed along with printBigo so
                ' the data rows match the header layout chosen earlier.
                vsFormDisplay_sub(sprObj, vsData, printBigo)

                ' Resetting the count and shrinking the array to one empty slot lets the next
                ' day's rows start again at index 1.
                vsDataCnt = 0
                ReDim vsData(0)

                ' Runs once per completed day rather than per row; the disposal check at the top
                ' of the loop covers any closing of the spread during this call.
                DoEvents(10)
            End If
        Next i

        dt.Dispose()
        dt = Nothing

        ' Only a spread created by this method is printed here.
        If flagSprClear = True Then
            SpreadPrint(sprObj, "")
        End If

        Return True
    End Function

    ''' <summary>
    ''' Lays out the frozen header area (title, patient details, column captions and borders) that
    ''' the per-day rows are written under.
    ''' </summary>
    Private Sub vsFormHeaderDisplay(sprObj As FarPoint.Win.Spread.FpSpread, Symd As String, Eymd As String, printBigo As Boolean)
        ' Paired with the ResumeLayout at the end, which runs only if the spread still exists.
        sprObj.SuspendLayout()

        Dim headFont As System.Drawing.Font = New Font("돋움", 9, FontStyle.Bold, GraphicsUnit.Point)
        Dim dataFont As System.Drawing.Font = New Font("돋움", 9, FontStyle.Regular, GraphicsUnit.Point)

        ' With printBigo, colCnt is the last column given a fixed width and divider check, and
        ' colFrCnt is the last column of the outer header border; both move right by 2 so the
        ' remarks block fits.
        Dim colCnt As Integer = If(printBigo, 48, 46)
        Dim colFrCnt As Integer = If(printBigo, 50, 48)

        With sprObj.ActiveSheet
            '초기화
            .RowCount = 8
            ' All eight header rows are frozen so they stay visible above the data rows.
            .FrozenRowCount = 8

            If printBigo Then
                ' Only the printBigo layout sets the column count here; otherwise the sheet keeps
                ' its existing column count.
                .ColumnCount = 52
                .Columns(50, 51).Width = 20
            End If

            .HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
            .VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)

            ' Print margins and landscape orientation are set with the layout, so every later
            ' print of this sheet uses them.
            .PrintInfo.Margin.Left = 30
            .PrintInfo.Margin.Right = 30
            .PrintInfo.Margin.Top = 100
            .PrintInfo.Margin.Bottom = 100
            .PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape

            '제목 (Vital Sign 기 록 지)
            .AddSpanCell(0, 0, 2, 56)
            ' The title spans rows 0–1 and 56 columns from column 0.
            .Cells(0, 0).Value = "Vital Sign 기 록 지"
            .Cells(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Cells(0, 0).Font = New Font("돋움", 16, FontStyle.Bold Or FontStyle.Underline, GraphicsUnit.Point)
            .Rows(0).Height = 20
            .Rows(1).Height = 20
            '정보
            '차트번호 
            .AddSpanCell(3, 1, 1, 4)
            ' Rows 3–4 hold label/value pairs: bold right-aligned labels start at columns 1, 13,
            ' 22 and 31, each followed by a left-aligned value span.
            .Cells(3, 1).Value = "차트번호 :"
            .Cells(3, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(3, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            .Cells(3, 1).Font = headFont
            .AddSpanCell(3, 5, 1, 6)
            .Cells(3, 5).Value = Me.PatientRecord.Chart
            .Cells(3, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(3, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            '수진자명 
            .AddSpanCell(3, 13, 1, 4)
            .Cells(3, 13).Value = "수진자명 :"
            .Cells(3, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(3, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            .Cells(3, 13).Font = headFont
            .AddSpanCell(3, 17, 1, 5)
            .Cells(3, 17).Value = Me.PatientRecord.CSuname
            .Cells(3, 17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(3, 17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            '성/나이
            .AddSpanCell(3, 22, 1, 3)
            .Cells(3, 22).Value = "성/나이 :"
            .Cells(3, 22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(3, 22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            .Cells(3, 22).Font = headFont
            .AddSpanCell(3, 25, 1, 3)
            .Cells(3, 25).Value = Me.PatientRecord.Sex & " / " & Me.PatientRecord.Age
            .Cells(3, 25).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(3, 25).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            '병실
            .AddSpanCell(3, 31, 1, 4)
            .Cells(3, 31).Value = "병실 :"
            .Cells(3, 31).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(3, 31).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            .Cells(3, 31).Font = headFont
            .AddSpanCell(3, 35, 1, 6)
            ' The room code is shown through the 000/0000/00 pattern.
            .Cells(3, 35).Value = vbFormat(Me.PatientRecord.bsCode, "000/0000/00")
            .Cells(3, 35).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(3, 35).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            '입원일자
            .AddSpanCell(4, 1, 1, 4)
            .Cells(4, 1).Value = "입원일자 :"
            .Cells(4, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(4, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            .Cells(4, 1).Font = headFont
            .AddSpanCell(4, 5, 1, 6)
            .Cells(4, 5).Value = vbFormat(Me.PatientRecord.Ibymd, "0000년 00월 00일")
            .Cells(4, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(4, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            '기록기간
            .AddSpanCell(4, 13, 1, 4)
            .Cells(4, 13).Value = "기록기간 :"
            .Cells(4, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(4, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            .Cells(4, 13).Font = headFont
            .AddSpanCell(4, 17, 1, 12)
            .Cells(4, 17).Value = vbFormat(Symd, "0000년 00월 00일") & " ~ " & vbFormat(Eymd, "0000년 00월 00일")
            .Cells(4, 17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(4, 17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            '출력일자
            .AddSpanCell(4, 31, 1, 4)
            .Cells(4, 31).Value = "출력일자 :"
            .Cells(4, 31).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(4, 31).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            .Cells(4, 31).Font = headFont
            .AddSpanCell(4, 35, 1, 6)
            ' The print date is the clock time when the layout is built, not a value from the
            ' records.
            .Cells(4, 35).Value = Format(DateTime.Now, "yyyy년 MM월 dd일")
            .Cells(4, 35).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(4, 35).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            'column width
            For kk As Integer = 11 To colCnt
                .Columns(kk).Width = 25

                If printBigo = True Then
                    If kk = 46 OrElse kk = 47 Then
                        .Columns(kk).Width = 50
                    End If
                End If
            Next


            ' One wrapping, multiline text cell type is shared by every caption, so long captions
            ' such as Total Fluid break onto the second header row.
            Dim headCell As New FarPoint.Win.Spread.CellType.TextCellType
            headCell.WordWrap = True
            headCell.Multiline = True
            ' nowCol is a running start column for the captions: 일자 covers 1–4, 시간 5–6, 담당자 7–9,
            ' then two-column fields from 10 up to Vomitus at 44–45. Sign lands at 46–47, or at
            ' 48–49 when the remarks block takes 46–47.
            Dim nowCol As Integer

            '행header   
            nowCol = 1
            .AddSpanCell(6, nowCol, 2, 4)
            .Cells(6, nowCol).CellType = headCell
            .Cells(6, nowCol).Value = "일자"
            .Cells(6, nowCol).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(6, nowCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

            nowCol += 4
            .AddSpanCell(6, nowCol, 2, 2)
            .Cells(6, nowCol).CellType = headCell
            .Cells(6, nowCol).Value = "시간"
            .Cells(6, nowCol).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(6, nowCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

            nowCol += 2
            .AddSpanCell(6, nowCol, 2, 3)
            .Cells(6, nowCol).CellType = headCell
            .Cells(6, nowCol).Value = "담당자"
            .Cells(6, nowCol).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(6, nowCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

            nowCol += 3
            .AddSpanCell(6, nowCol, 2, 2)
            .Cells(6, nowCol).CellType = headCell
            .Cells(6, nowCol).Value = "혈압고"
            .Cells(6, nowCol).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(6, nowCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

            nowCol += 2
            .AddSpanCell(6, nowCol, 2, 2)
            .Cells(6, nowCol).CellType = headCell
            .Cells(6, nowCol).Value = "혈압저"
            .Cells(6, nowCol).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(6, nowCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

            nowCol += 2
            .AddSpanCell(6, nowCol, 2, 2)
            .Cells(6, nowCol).CellType = headCell
            .Cells(6, nowCol).Value = "맥박"
            .Cells(6, nowCol).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(6, nowCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

            nowCol += 2
            .AddSpanCell(6, nowCol, 2, 2)
            .Cells(6, nowCol).CellType = headCell
            .Cells(6, nowCol).Value = "호흡"
            .Cells(6, nowCol).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(6, nowCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

            nowCol += 2
            .AddSpanCell(6, nowCol, 2, 2)
            .Cells(6, nowCol).CellType = headCell
            .Cells(6, nowCol).Value = "체온"
            .Cells(6, nowCol).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(6, nowCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

            nowCol += 2
            .AddSpanCell(6, nowCol, 2, 2)
            .Cells(6, nowCol).CellType = headCell
            .Cells(6, nowCol).Value = "체중(kg)"
            .Cells(6, nowCol).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(6, nowCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

            nowCol += 2
            .AddSpanCell(6, nowCol, 2, 2)
            .Cells(6, nowCol).CellType = headCell
            .Cells(6, nowCol).Value = "신장(cm)"
            .Cells(6, nowCol).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(6, nowCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

            nowCol += 2
            .AddSpanCell(6, nowCol, 2, 2)
            .Cells(6, nowCol).CellType = headCell
            .Cells(6, nowCol).Value = "BMI(kg/㎡)"
            .Cells(6, nowCol).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(6, nowCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

            nowCol += 2
            .AddSpanCell(6, nowCol, 2, 2)
            .Cells(6, nowCol).CellType = headCell
            .Cells(6, nowCol).Value = "BST"
            .Cells(6, nowCol).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(6, nowCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

            nowCol += 2
            .AddSpanCell(6, nowCol, 2, 2)
            .Cells(6, nowCol).CellType = headCell
            .Cells(6, nowCol).Value = "SPO2"
            .Cells(6, nowCol).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(6, nowCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

            nowCol += 2
            .AddSpanCell(6, nowCol, 2, 2)
            .Cells(6, nowCol).CellType = headCell
            .Cells(6, nowCol).Value = "Intake"
            .Cells(6, nowCol).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(6, nowCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

            nowCol += 2
            .AddSpanCell(6, nowCol, 2, 2)
            .Cells(6, nowCol).CellType = headCell
            .Cells(6, nowCol).Value = "Urine"
            .Cells(6, nowCol).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(6, nowCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

            nowCol += 2
            .AddSpanCell(6, nowCol, 2, 2)
            .Cells(6, nowCol).CellType = headCell
            .Cells(6, nowCol).Value = "Stools"
            .Cells(6, nowCol).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(6, nowCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

            nowCol += 2
            .AddSpanCell(6, nowCol, 2, 2)
            .Cells(6, nowCol).CellType = headCell
            .Cells(6, nowCol).Value = "Total Fluid"
            .Cells(6, nowCol).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(6, nowCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

            nowCol += 2
            .AddSpanCell(6, nowCol, 2, 2)
            .Cells(6, nowCol).CellType = headCell
            .Cells(6, nowCol).Value = "Blood"
            .Cells(6, nowCol).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(6, nowCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

            nowCol += 2
            .AddSpanCell(6, nowCol, 2, 2)
            .Cells(6, nowCol).CellType = headCell
            .Cells(6, nowCol).Value = "Aspiration"
            .Cells(6, nowCol).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(6, nowCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

            nowCol += 2
            .AddSpanCell(6, nowCol, 2, 2)
            .Cells(6, nowCol).CellType = headCell
            .Cells(6, nowCol).Value = "Drainage"
            .Cells(6, nowCol).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Cells(6, nowCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

            nowCol += 2
            ' From Vomitus onward the span, text and alignment are set through AddSpanSet, and the
            ' wrapping cell type is set first on the same start cell.
            .Cells(6, nowCol).CellType = headCell
            modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, nowCol, 2, 2, "Vomitus", Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)

            nowCol += 2
            If printBigo Then
                .Cells(6, nowCol).CellType = headCell
                modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, nowCol, 2, 2, "비고", Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)

                nowCol += 2
            End If

            .Cells(6, nowCol).CellType = headCell
            modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, nowCol, 2, 2, "Sign", Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)

            'header Border
            modComSpread.BorderSet(sprObj.ActiveSheet, 6, 1, 7, colFrCnt, Nothing, True, True, True, True)

            ' Extra vertical dividers fall on the last column of each caption: 4 ends 일자, 6 ends
            ' 시간, and odd columns from 9 end 담당자 and each two-column field.
            modComSpread.BorderSet(sprObj.ActiveSheet, 6, 4, 7, 4, Nothing, False, False, True, False)
            modComSpread.BorderSet(sprObj.ActiveSheet, 6, 6, 7, 6, Nothing, False, False, True, False)
            ' The odd-column steps match the two-column fields that start at even column 10. With
            ' colCnt 46 the loop covers 9..45; with 48 it covers 9..47.
            For kk As Integer = 9 To colCnt Step 2
                modComSpread.BorderSet(sprObj.ActiveSheet, 6, kk, 7, kk, Nothing, False, False, True, False)
            Next


        End With

        ' The guard ensures layout is resumed only on a spread that still exists.
        If sprObj IsNot Nothing AndAlso sprObj.IsDisposed = False Then
            sprObj.ResumeLayout()
        End If
    End Sub

End Class
