' Lays out printable FarPoint Spread sheets for two record forms: a vital-sign grid with one row
' per record, and a nursing and treatment record sheet. For the nursing sheet,
' ntpFormHeaderDisplay first cuts the sheet down to a six-row frozen title and patient block.
' Then, for each chart and date, ntpRead queries the regular or the h-prefixed table pair and
' groups detail rows by shift into a list of arrays. ntpFormDisplay_sub receives those arrays to
' fill the rows. ntpRead returns its results through ByRef arguments that it clears on entry, so
' one list and one array are reused across every date in a loop.
Imports pelnodexModels.clsEnum
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread
Imports MySql.Data.MySqlClient

Partial Public Class clsSprDisp

#Region "변수설정"
    ''ijk_Record

    ''Stretch Image Type

#End Region

    ''' <summary>
    ''' Adds one 30-pixel-high row for each element of oevR from index 1 upward, so element 0 is
    ''' never drawn and an array whose upper bound is 0 adds no rows. Columns run as follows: date
    ''' in 1-4, time in 5-6, nurse in 7-9, then two-column value spans from 10 to 45. When printBigo
    ''' is set, notes fill 46-47. The three-column signature span follows at bigoCol.
    ''' </summary>
    Private Sub vsFormDisplay_sub(sprObj As FarPoint.Win.Spread.FpSpread, oevR() As emrVitalRecord, printBigo As Boolean)
        sprObj.SuspendLayout()

        Dim row As Integer
        Dim r As Integer
        Dim preLDate As String = ""

        Dim c As Integer
        ' Notes take columns 46-47 when printed, which pushes the signature from 46 to 48. sealCol
        ' is always bigoCol + 2, the last column of the signature span, and serves as the right
        ' edge for borders.
        Dim bigoCol As Integer = If(printBigo, 48, 46)
        Dim sealCol As Integer = If(printBigo, 50, 48)

        With sprObj.ActiveSheet
            If UBound(oevR) > 0 Then
                For r = 1 To UBound(oevR)
                    .RowCount += 1
                    row = .RowCount - 1

                    .Rows(row).Height = 30

                    ''01. 날짜
                    If Not Trim(preLDate) = Trim(oevR(r).RecordDate) Then
                        .AddSpanCell(row, 1, 1, 4)
                        .Cells(row, 1).Value = vbFormat(oevR(r).RecordDate, "0000-00-00")
                        .Cells(row, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                        .Cells(row, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                        preLDate = Trim(oevR(r).RecordDate)
                    End If

                    .AddSpanCell(row, 5, 1, 2)
                    .Cells(row, 5).Value = vbFormat(oevR(r).vsTime, "00:00")
                    .Cells(row, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                    .Cells(row, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                    .AddSpanCell(row, 7, 1, 3)
                    .Cells(row, 7).Value = Trim(oevR(r).Nurse)
                    .Cells(row, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                    .Cells(row, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left

                    .AddSpanCell(row, 10, 1, 2)
                    .Cells(row, 10).Value = oevR(r).Hulap2
                    .Cells(row, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                    .Cells(row, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                    .AddSpanCell(row, 12, 1, 2)
                    .Cells(row, 12).Value = oevR(r).Hulap1
                    .Cells(row, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                    .Cells(row, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                    .AddSpanCell(row, 14, 1, 2)
                    .Cells(row, 14).Value = oevR(r).Maekbak
                    .Cells(row, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                    .Cells(row, 14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                    .AddSpanCell(row, 16, 1, 2)
                    .Cells(row, 16).Value = oevR(r).Hohup
                    .Cells(row, 16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                    .Cells(row, 16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                    .AddSpanCell(row, 18, 1, 2)
                    .Cells(row, 18).Value = oevR(r).Cheon
                    .Cells(row, 18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                    .Cells(row, 18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                    .AddSpanCell(row, 20, 1, 2)
                    .Cells(row, 20).Value = oevR(r).Weight
                    .Cells(row, 20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                    .Cells(row, 20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                    .AddSpanCell(row, 22, 1, 2)
                    .Cells(row, 22).Value = oevR(r).Height
                    .Cells(row, 22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                    .Cells(row, 22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                    .AddSpanCell(row, 24, 1, 2)
                    .Cells(row, 24).Value = oevR(r).Bmi
                    .Cells(row, 24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                    .Cells(row, 24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                    .AddSpanCell(row, 26, 1, 2)
                    .Cells(row, 26).Value = oevR(r).Glucose
                    .Cells(row, 26).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                    .Cells(row, 26).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                    .AddSpanCell(row, 28, 1, 2)
                    .Cells(row, 28).Value = oevR(r).SPO2
                    .Cells(row, 28).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                    .Cells(row, 28).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                    .AddSpanCell(row, 30, 1, 2)
                    .Cells(row, 30).Value = oevR(r).inTake
                    .Cells(row, 30).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                    .Cells(row, 30).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                    .AddSpanCell(row, 32, 1, 2)
                    .Cells(row, 32).Value = oevR(r).Urine
                    .Cells(row, 32).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                    .Cells(row, 32).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                    .AddSpanCell(row, 34, 1, 2)
                    .Cells(row, 34).Value = oevR(r).Stools
                    .Cells(row, 34).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                    .Cells(row, 34).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                    .AddSpanCell(row, 36, 1, 2)
                    .Cells(row, 36).Value = oevR(r).Fluids
                    .Cells(row, 36).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                    .Cells(row, 36).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                    .AddSpanCell(row, 38, 1, 2)
                    .Cells(row, 38).Value = oevR(r).Blood
                    .Cells(row, 38).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                    .Cells(row, 38).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                    .AddSpanCell(row, 40, 1, 2)
                    .Cells(row, 40).Value = oevR(r).Aspiration
                    .Cells(row, 40).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                    .Cells(row, 40).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                    .AddSpanCell(row, 42, 1, 2)
                    .Cells(row, 42).Value = oevR(r).Drainage
                    .Cells(row, 42).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                    .Cells(row, 42).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                    ' AddSpanSet sets the span, value and both alignments in one call; Nothing
                    ' leaves the font as it is.
                    AddSpanSet(sprObj.ActiveSheet, row, 44, 1, 2, oevR(r).Vomitus, Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)

                    If printBigo Then
                        AddSpanSet(sprObj.ActiveSheet, row, 46, 1, 2, oevR(r).OtherNotes, Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                    End If

                    ' A record without a stored sign file gets its image from the user-sign lookup
                    ' by Username through DicUserSign. Otherwise the image is read from the
                    ' record's own sign data. signImage may still be Nothing, which leaves the
                    ' cell blank.
                    Dim signImage As Image = Nothing
                    If oevR(r).signFile Is Nothing Then
                        SignLoad_member(oevR(r).Username, "", signImage, DicUserSign)
                    Else
                        EMRSignRead(oevR(r).signFile, signImage)
                    End If

                    ''32. 서명
                    .AddSpanCell(row, bigoCol, 1, 3)
                    ' The stretch-scale image cell type fits the signature image into the
                    ' three-column span.
                    .Cells(row, bigoCol).CellType = imgCell_StretchScale
                    .Cells(row, bigoCol).Value = signImage

                    ' Column 1 gets a border on one side, and the last column of each span gets
                    ' one on the other. The loop steps 9, 11, … up to 45 (or 47 with notes), which
                    ' are exactly the end columns of the nurse span, each value pair and the notes
                    ' span.
                    BorderSet(sprObj.ActiveSheet, row, 1, row, 1, Nothing, True, False, False, False)
                    BorderSet(sprObj.ActiveSheet, row, 4, row, 4, Nothing, False, False, True, False)
                    BorderSet(sprObj.ActiveSheet, row, 6, row, 6, Nothing, False, False, True, False)
                    For c = 9 To bigoCol Step 2
                        BorderSet(sprObj.ActiveSheet, row, c, row, c, Nothing, False, False, True, False)
                    Next

                    BorderSet(sprObj.ActiveSheet, row, sealCol, row, sealCol, Nothing, False, False, True, False)
                    ' From the second record on, a dashed line is drawn across columns 5 to
                    ' sealCol. This separates consecutive records but leaves the date columns 1-4
                    ' unbroken, so rows under one date read as one block.
                    If r > 1 Then
                        BorderSet(sprObj.ActiveSheet, row, 5, row, sealCol, New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DashedLine, System.Drawing.Color.Black), False, True, False, False)
                    End If
                Next

            End If

            ' Closes the table with a border along the last row written. If no rows were added,
            ' row keeps its default of 0 and the border lands on row 0.
            BorderSet(sprObj.ActiveSheet, row, 1, row, sealCol, Nothing, False, False, False, True)
        End With

        ' Pairs with SuspendLayout at the start; the control is checked first so a disposed spread
        ' is not touched.
        If Not sprObj Is Nothing AndAlso Not sprObj.IsDisposed Then sprObj.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Returns at once when ciList is missing or empty. Otherwise the header is drawn once and each
    ''' list entry is read and rendered in turn, appending rows below the previous date's rows.
    ''' </summary>
    Friend Sub ntpFormDisplay(sprObj As FarPoint.Win.Spread.FpSpread, elR As modEMRStructure.emrListRecord, Optional tHanbang As Boolean = False)
        If elR.ciList Is Nothing OrElse Not elR.ciList.Count > 0 Then Exit Sub

        Dim ListNtps As List(Of emrNtpsRecord()) = New List(Of emrNtpsRecord())
        Dim ontpsListR() As emrNtpsRecord = Nothing

        ntpFormHeaderDisplay(sprObj)

        For Each cir In elR.ciList
            ' The loop stops as soon as the spread is gone, and the remaining entries are not
            ' read.
            If sprObj Is Nothing OrElse sprObj.IsDisposed Then Exit Sub

            ' Val turns the stored date text into a number, so Format can lay it out with the
            ' year, month and day labels for the progress display.
            lblProgress_Read(Format(Val(cir.Ymd), "(0000년 00월 00일)"))
            ' ntpRead overwrites ListNtps and ontpsListR on every call, so only this date's data
            ' reaches the renderer. A False result skips the date entirely.
            If ntpRead(cir.Auto, cir.Chart, cir.Ymd, ListNtps, ontpsListR, tHanbang) Then ntpFormDisplay_sub(sprObj, ListNtps, ontpsListR)

        Next

    End Sub

    ''' <summary>
    ''' In DirectPrint mode, dT is not used: the current PatientRecord chart and date are read and
    ''' rendered, then printed at once. Otherwise each DataRow is turned into a list record, and its
    ''' auto id, chart and date drive one read-and-render pass.
    ''' </summary>
    Public Sub ntpFormDisplay(sprObj As FarPoint.Win.Spread.FpSpread, dT As DataTable, Optional tHanbang As Boolean = False)
        If sprObj Is Nothing Then SpreadMake(sprObj)

        Dim ListNtps As List(Of emrNtpsRecord()) = New List(Of emrNtpsRecord())
        Dim ontpsListR() As emrNtpsRecord = Nothing
        Dim oeR As modEMRStructure.emrListRecord


        ntpFormHeaderDisplay(sprObj)

        If DirectPrint Then
            ' Passing 0 as the auto id drops the ntp_auto filter in ntpRead, so every entry for
            ' that chart and date is included.
            If ntpRead(0, PatientRecord.Chart, PatientRecord.Ymd, ListNtps, ontpsListR, tHanbang) Then
                ntpFormDisplay_sub(sprObj, ListNtps, ontpsListR)
                SpreadPrint(sprObj, "")
            End If
        Else

            For Each DR As DataRow In dT.Rows
                oeR = elReadFromRs(DR)

                If ntpRead(oeR.oAuto, oeR.Chart, oeR.Ymd, ListNtps, ontpsListR, tHanbang) Then ntpFormDisplay_sub(sprObj, ListNtps, ontpsListR)
            Next

        End If
    End Sub

    ''' <summary>
    ''' Runs two queries against either ntp/ntps or hntp/hntps. The first builds ontpsListR, one
    ''' element per distinct section, section name and name group. The second builds ListNtps, the
    ''' detail rows split into one array per run of equal shift values. Returns False when either
    ''' query finds no rows and True once both are loaded.
    ''' </summary>
    Private Function ntpRead(ntpAuto As Integer, Chart As String, Ymd As String, ByRef ListNtps As List(Of emrNtpsRecord()), ByRef ontpsListR() As emrNtpsRecord, Optional tHanbang As Boolean = False) As Boolean

        Dim gTNtp As String
        Dim gTNtps As String

        Dim ntpsListR() As emrNtpsRecord = Nothing

        Dim oqSTR As String
        Dim oRs As DataTable

        Dim r As Integer

        Dim ntpsCnt As Integer = 0

        ' Chart and Ymd are escaped, with Nothing replaced by an empty string, before being
        ' concatenated into the SQL. The table names come only from the two fixed choices below,
        ' and ntpAuto is an Integer.
        Dim safeChart As String = MySqlHelper.EscapeString(If(Chart, ""))
        Dim safeYmd As String = MySqlHelper.EscapeString(If(Ymd, ""))

        If tHanbang Then
            gTNtp = "hntp"
            gTNtps = "hntps"
        Else
            gTNtp = "ntp"
            gTNtps = "ntps"

        End If

        ' Clearing both outputs first stops a previous call's data from surviving. If the first
        ' query is empty, the caller sees Nothing and an empty list. If only the second is empty,
        ' ontpsListR stays filled even though False is returned.
        ontpsListR = Nothing
        ListNtps.Clear()

        ''0. 입력된 ntp Title Info.
        oqSTR = " SELECT CONCAT(TRIM(IFNULL(ntps_code, '')) ,TRIM(IFNULL(ntps_section, '')), TRIM(IFNULL(ntps_sectionname, '')), TRIM(IFNULL(ntps_myung, ''))) AS ntps_menu , "
        ' ntps_menu, selected just above, joins the trimmed code, section, section name and name,
        ' with NULLs treated as empty, into one key per item.
        oqSTR += vbLf & " ntp_ymd, ntp_username, ntps_code ,ntps_section, ntps_sectionname, ntps_myung "
        oqSTR += vbLf & " FROM " & gTNtp & ", " & gTNtps
        oqSTR += vbLf & " WHERE ntp_auto = ntps_ntpauto "
        If ntpAuto > 0 Then oqSTR += vbLf & " AND ntp_auto = " & ntpAuto & " "
        oqSTR += vbLf & " AND ntp_chart = '" & safeChart & "' "
        oqSTR += vbLf & " AND ntp_ymd = '" & safeYmd & "' "
        ' GROUP BY collapses repeats of the same section, section name and name into one title
        ' row; ordering by section, then ntps_dup, keeps the entry order within a section.
        oqSTR += vbLf & " GROUP BY ntps_section, ntps_sectionname, ntps_myung "
        oqSTR += vbLf & " ORDER BY ntps_section, ntps_dup "

        oRs = My_SELECT(DbConnection, oqSTR, WSREC.DBDir)

        If oRs.Rows.Count = 0 Then
            oRs = Nothing

            Return False
        End If

        For Each DR As DataRow In oRs.Rows
            ' ReDim Preserve grows the array by one per row while keeping earlier elements,
            ' including the MenuCheck text held on element 0.
            ReDim Preserve ontpsListR(ntpsCnt)
            With ontpsListR(ntpsCnt)
                .Ymd = Trim(DR("ntp_ymd") & "")
                .Menu = Trim(DR("ntps_menu") & "")
                .Code = Trim(DR("ntps_code") & "")
                .Section = Trim(DR("ntps_section") & "")
                .SectionName = Trim(DR("ntps_sectionname") & "")
                .Myung = Trim(DR("ntps_myung") & "")

                ' Every menu key is appended to the first element's MenuCheck. For menus "A" and
                ' "B", element 0 ends with "AB".
                ontpsListR(0).MenuCheck += .Menu
            End With

            ntpsCnt += 1
        Next

        oRs.Dispose()
        oRs = Nothing

        ' Reset so the detail array below starts again at index 0.
        ntpsCnt = 0

        ''1. 입력된 ntp Info.
        oqSTR = " SELECT CONCAT(TRIM(IFNULL(ntps_code, '')) ,TRIM(IFNULL(ntps_section, '')), TRIM(IFNULL(ntps_sectionname, '')), TRIM(IFNULL(ntps_myung, ''))) AS ntps_menu , " & _
            " ntp_ymd, ntp_nurse, ntp_username, ntps_section, ntps_sectionname, ntps_code, " & _
            " ntps_myung, ntps_check, ntps_time, ntps_shift, ntps_etc1 "
        oqSTR += vbLf & " FROM " & gTNtp & ", " & gTNtps
        oqSTR += vbLf & " WHERE ntp_auto = ntps_ntpauto "
        If ntpAuto > 0 Then oqSTR += vbLf & " AND ntp_auto = " & ntpAuto & " "
        oqSTR += vbLf & " AND ntp_chart = '" & safeChart & "' "
        oqSTR += vbLf & " AND ntp_ymd = '" & safeYmd & "' "
        ' Ordering by shift first makes all rows of a shift contiguous, and the grouping at the
        ' end of the loop depends on that.
        oqSTR += vbLf & " ORDER BY  ntps_shift, ntp_auto, ntps_dup " ''Code 값은 NTP 저장 순서(ntps_dup)로 변경
        oRs = My_SELECT(DbConnection, oqSTR, WSREC.DBDir)

        If oRs.Rows.Count = 0 Then
            oRs = Nothing

            Return False
        End If

        For r = 0 To oRs.Rows.Count - 1
            Dim DR As DataRow = oRs.Rows(r)

            ReDim Preserve ntpsListR(ntpsCnt)

            With ntpsListR(ntpsCnt)
                .Username = Trim(DR("ntp_username") & "")
                .Menu = Trim(DR("ntps_menu") & "")
                .Ymd = Trim(DR("ntp_ymd") & "")
                .Nurse = Trim(DR("ntp_nurse") & "")
                .Section = Trim(DR("ntps_section") & "")
                .SectionName = Trim(DR("ntps_sectionname") & "")
                .Code = Trim(DR("ntps_code") & "")
                .Myung = Trim(DR("ntps_myung") & "")
                .Check = Trim(DR("ntps_check") & "")
                .cTime = Trim(DR("ntps_time") & "")
                .Shift = Trim(DR("ntps_shift") & "")
                ' ntps_etc1 is kept as a Single when it parses as a number, for example "2.5"
                ' becomes 2.5; anything else, including an empty value, becomes 1.
                If IsNumeric(Trim(DR("ntps_etc1") & "")) Then
                    .Etc1 = CSng(Trim(DR("ntps_etc1") & ""))
                Else
                    .Etc1 = 1
                End If


                ' Unlike Menu, this key leaves out the code. It accumulates on element 0 of the
                ' current shift's array, because the array is rebuilt for each shift.
                ntpsListR(0).MenuCheck += .Section & .SectionName & .Myung

                ' A shift group closes when the next row's shift differs or the last row is
                ' reached. The finished array stays in ListNtps, and setting ntpsListR to Nothing
                ' makes the next ReDim allocate a new one. ntpsCnt = -1 becomes 0 after the
                ' increment below. Shifts D, D, E give two arrays, [D, D] and [E].
                If r = oRs.Rows.Count - 1 Then
                    ListNtps.Add(ntpsListR)
                Else
                    If Not .Shift = Trim(oRs.Rows(r + 1).Item("ntps_shift") & "") Then
                        ListNtps.Add(ntpsListR)
                        ntpsListR = Nothing
                        ntpsCnt = -1
                    End If
                End If


            End With

            ntpsCnt += 1

        Next

        oRs.Dispose()
        oRs = Nothing

        Return True
    End Function

    ''' <summary>
    ''' Prepares the nursing sheet before any records are added. It removes gridlines, sets 10-unit
    ''' margins and landscape printing, and writes the title and patient line.
    ''' </summary>
    Private Sub ntpFormHeaderDisplay(sprObj As FarPoint.Win.Spread.FpSpread)
        sprObj.SuspendLayout()

        With sprObj.ActiveSheet

            ' Setting RowCount to 6 drops any rows left from an earlier display, so record rows
            ' are always appended after the header. Freezing six rows keeps the header in view
            ' while scrolling.
            .RowCount = 6
            .FrozenRowCount = 6

            .HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
            .VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)

            .PrintInfo.Margin.Left = 10
            .PrintInfo.Margin.Right = 10
            .PrintInfo.Margin.Top = 10
            .PrintInfo.Margin.Bottom = 10

            .PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape

            .Columns(1, 12).Width = 23
            .Cells(0, 49).Value = " "
        End With

        ' The title spans rows 1-2 across columns 0-49.
        AddSpanSet(sprObj.ActiveSheet, 1, 0, 2, 50, "간호 및 처치기록지", New Font("돋움", 16, FontStyle.Bold Or FontStyle.Underline), FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)


        ''2. 환자 정보
        AddSpanSet(sprObj.ActiveSheet, 4, 1, 1, 3, "차트번호 :", Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
        ' The patient fields on row 4 come from the shared PatientRecord, not from the records
        ' being read, so they describe whichever patient is current.
        AddSpanSet(sprObj.ActiveSheet, 4, 4, 1, 5, PatientRecord.Chart, Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)

        AddSpanSet(sprObj.ActiveSheet, 4, 10, 1, 3, "수진자명 :", Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
        AddSpanSet(sprObj.ActiveSheet, 4, 13, 1, 6, PatientRecord.CSuname, Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)

        AddSpanSet(sprObj.ActiveSheet, 4, 20, 1, 4, "성별/나이 :", Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
        AddSpanSet(sprObj.ActiveSheet, 4, 24, 1, 2, PatientRecord.Sex, Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
        AddSpanSet(sprObj.ActiveSheet, 4, 26, 1, 1, "/", Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
        AddSpanSet(sprObj.ActiveSheet, 4, 27, 1, 2, PatientRecord.Age, Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)

        AddSpanSet(sprObj.ActiveSheet, 4, 31, 1, 2, "병실 :", Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
        ' The room code is passed through the same vbFormat mask helper used for dates and times,
        ' with the "000/0000/00" pattern.
        AddSpanSet(sprObj.ActiveSheet, 4, 33, 1, 4, vbFormat(PatientRecord.bsCode, "000/0000/00"), Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)

        AddSpanSet(sprObj.ActiveSheet, 4, 40, 1, 3, "출력일자", Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
        ' The printed date is taken from the clock at the moment the header is built.
        AddSpanSet(sprObj.ActiveSheet, 4, 43, 1, 6, Format(Date.Now, "yyyy년 MM월 dd일"), Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)

        ' Matches the SuspendLayout at the top of this method, and skips the call if the spread
        ' has been disposed meanwhile.
        If Not sprObj Is Nothing AndAlso Not sprObj.IsDisposed Then sprObj.ResumeLayout()
    End Sub

End Class
