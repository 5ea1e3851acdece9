' Renders one patient's progress notes into a Spread sheet laid out as a printable form.
' ProgressDisplay passes a certification check, then reads non-cancelled progressnote rows for
' PatientRecord.Chart over a date range, and has progressFormHeaderDisplay draw the eight frozen
' header rows. It then collects the rows into a 1-based array and hands one date's batch at a time
' to progressNoteFormDisplay_sub, which appends rows below those already on the sheet. GetJinR is
' separate: it loads one visit record from a monthly table into an EMRJinryoForm.
Option Strict Off
Option Explicit On

Imports FarPoint.Spread
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Runtime.InteropServices

Imports System.Drawing.Printing
Imports System.Text
Imports Microsoft.Win32


Imports pelnodexCalculateStructure
Imports System.Drawing
Imports System.ComponentModel
Imports garviLin.modEMRManagement
Imports pelnodexModCommon
Imports pelnodexModCommon.Cert
Imports pelnodexModComSpread
Imports pelnodexControls
Imports MySql.Data.MySqlClient

Partial Public Class clsSprDisp

    ''' <summary>
    ''' Queries the month table named "jr" plus the first six characters of Ymd, and takes the first
    ''' non-cancelled row matching site, chart, date, Weibgu and Yuhyung. If the table does not
    ''' exist or no row matches, the result is an empty EMRJinryoForm rather than Nothing.
    ''' </summary>
    Private Function GetJinR(Saup As String, Chart As String, Ymd As String, Weibgu As String, Yuhyung As String, Jinchal As String, Hanbang As Boolean) As EMRJinryoForm
        ' The schema name is a directory setting followed by Saup. Hanbang chooses MisDir over
        ' JinryoDir.
        Dim tmpJinchal As String = If(Hanbang, WSREC.MisDir, WSREC.JinryoDir) & Saup

        Dim tmpTable As String = "jr" & Microsoft.VisualBasic.Left(Ymd, 6)

        ' A month whose table has not been created is skipped here instead of failing in the
        ' query. The table name is then qualified with the schema.
        If (TableExists(tmpJinchal, tmpTable)) Then
            tmpTable = tmpJinchal & "." & tmpTable


            GetJinR = New EMRJinryoForm
            With GetJinR

                Dim oSql = " SELECT jr_chart, jr_ymd, jr_weibgu, jr_yuhyung, jr_jinchal, jr_chojae, jr_kwamok, jr_jungno, jr_docsign "
                oSql += ",(SELECT kt_myung FROM kt WHERE kt_code = CONCAT('16', jr_kwamok)) kwamokname "
                ' Picks the latest bh row dated on or before the visit date. Its saupkiho alias
                ' feeds the jh lookup on the next line.
                oSql += ",(SELECT bh_saupkiho FROM bh WHERE bh_chart = jr_chart AND bh_yuhyung = jr_yuhyung AND bh_chymd <= jr_ymd ORDER BY bh_chymd DESC LIMIT 1) saupkiho "
                oSql += ",(SELECT jh_saupmyung FROM jh WHERE jh_saupkiho = saupkiho) saupkihoname "
                ' Finds the doctor registration effective on the visit date, where jungji is empty
                ' or not earlier than the date. The name and meonheo come back as one column
                ' joined by '|' and are split again further down.
                oSql += ",(SELECT CONCAT(doctor_name,'|', doctor_meonheo) FROM doctor WHERE doctor_saup = '" & MySqlHelper.EscapeString(If(Saup, "")) & "' AND doctor_code = jr_jinchal AND doctor_ymd <= jr_ymd AND (doctor_jungji = '' OR doctor_jungji >= jr_ymd) ORDER BY doctor_ymd DESC LIMIT 1) doctorvalues "
                oSql += " FROM " & tmpTable
                oSql += " WHERE jr_saup = '" & MySqlHelper.EscapeString(If(Saup, "")) & "' "
                oSql += String.Format(" AND jr_chart = '{0}' ", MySqlHelper.EscapeString(If(Chart, "")))
                oSql += " AND jr_ymd = '" & MySqlHelper.EscapeString(If(Ymd, "")) & "' "
                oSql += " AND jr_weibgu = '" & MySqlHelper.EscapeString(If(Weibgu, "")) & "' "
                oSql += " AND jr_yuhyung = '" & MySqlHelper.EscapeString(If(Yuhyung, "")) & "' "
                ' The jinchal filter applies only to outpatient rows (Weibgu "2"), and only when
                ' the site's kSetup10 is "M" or its kSetup28 is "Y", and WSREC.Setup250 is also
                ' "Y". In every other case, a row from any doctor for that visit can match.
                If ((UCase(Trim(WorkKwaSuRecords(Val(Saup)).kSetup10)) = "M" Or UCase(Trim(WorkKwaSuRecords(Val(Saup)).kSetup28)) = "Y") And Trim(Weibgu) = "2" And
                    Trim(WSREC.Setup250) = "Y") Then

                    oSql += " AND jr_jinchal = '" & MySqlHelper.EscapeString(If(Jinchal, "")) & "' "
                End If

                oSql += " AND jr_dc <> '1' "

                Dim dt As DataTable = pelnodexModCommon.modCommon.My_SELECT(DbConnection, oSql, WSREC.DBDir)

                ' Only the first returned row is used. If there is none, the form keeps its
                ' default values.
                If dt.Rows.Count > 0 Then
                    Dim dr = dt.Rows(0)

                    ' When no doctor row matched, the column is null and becomes "". Split then
                    ' gives one empty element, so DocName is "", and the length check keeps
                    ' DocMeonheo at "".
                    Dim doctorvalue = Split(Trim(dr("doctorvalues") & ""), "|")

                    .Chart = Trim(dr("jr_chart") & "")
                    .Ymd = Trim(dr("jr_ymd") & "")
                    .Weibgu = Trim(dr("jr_weibgu") & "")
                    .Yuhyung = Trim(dr("jr_yuhyung") & "")
                    .Jinchal = Trim(dr("jr_jinchal") & "")
                    .Chojae = Trim(dr("jr_chojae") & "")
                    .Kwamok = Trim(dr("jr_kwamok") & "")
                    .JungNo = Trim(dr("jr_jungno") & "")
                    ' DocSign is assigned the raw column value and only when it is not null.
                    ' Otherwise the form's default stays in place.
                    If Not dr.IsNull("jr_docsign") Then .DocSign = dr("jr_docsign")
                    .DocName = doctorvalue(0)
                    .DocMeonheo = If(doctorvalue.Length > 1, doctorvalue(1), "")
                    .KwamokName = Trim(dr("kwamokname") & "")
                    .SaupKiho = Trim(dr("saupkiho") & "")
                    .SaupKihoName = Trim(dr("saupkihoname") & "")
                    .YuhyungName = YuhyungNameSeek(.Yuhyung)
                    .ChojaeName = chojaeNameSeek(.Weibgu, .Chojae, .Ymd)

                    .BaseGumsa = baseLabSeek(.Chart, .Ymd)
                Else
                    '레코드가 없습니다.
                End If

                dt.Dispose()

            End With

        Else
            '테이블이 존재하지 않습니다.
            GetJinR = New EMRJinryoForm
        End If


    End Function

    ''' <summary>
    ''' Returns False when the certification check fails, when no rows match, or when the sheet is
    ''' disposed during rendering. Returns True once every row has been drawn. When sprObj arrives
    ''' as Nothing, SpreadMake is called with it, and the finished sheet is printed at the end.
    ''' </summary>
    Public Function ProgressDisplay(sprObj As FpSpread, progGubun As String, Symd As String, Eymd As String, Optional Weibgu As String = "", Optional Yuhyung As String = "",
                                    Optional tHanbang As Boolean = False, Optional Jinchal As String = "") As Boolean
        Dim saupList = Get_ListSaup(tHanbang)

        Dim setting As New My.MySettings()

        ' Only "A" requests EMR_Progress; every other progGubun requests EMR_Pres_Progress. Sites,
        ' chart, visit kind, date range and doctor go to the check along with it.
        If Not (New EMRCertCheck(If(progGubun = "A", RequestKind.EMR_Progress, RequestKind.EMR_Pres_Progress)) With {.saupList = saupList, .chart = PatientRecord.Chart, .weibgu = Weibgu, .sYmd = Symd, .eYmd = Eymd, .jinchal = Jinchal}).CertCheck() Then Return False

        Dim tmpTable As String


        Dim dtMaster As DataTable
        Dim emrCR As emrProgressRecord()
        Dim emrCC As Integer

        Dim ProgressHead As String = Nothing

        ' The "O" heading ignores tHanbang. A code other than A, B or O leaves the heading
        ' Nothing.
        Select Case Trim(progGubun)
            Case "A"
                ProgressHead = If(tHanbang, "한 방 ", "") & "경 과 기 록"
            Case "B"
                ProgressHead = If(tHanbang, "한 방 ", "") & "의 사 지 시 기 록"

            Case "O"
                ProgressHead = "수 술 경 과 기 록"

        End Select


        tmpTable = " SELECT * FROM progressnote "
        tmpTable += vbLf & " WHERE prog_gubun = '" & MySqlHelper.EscapeString(If(progGubun, "")) & "' "
        ' Every site code from Get_ListSaup is escaped and joined into a quoted IN list.
        tmpTable += vbLf & " AND prog_saup IN ('" & Join(saupList.Select(Function(s) MySqlHelper.EscapeString(If(s, ""))).ToArray(), "','") & "') "
        tmpTable += vbLf & " AND prog_chart = '" & MySqlHelper.EscapeString(If(PatientRecord.Chart, "")) & "' "
        tmpTable += vbLf & " AND prog_ymd >= '" & MySqlHelper.EscapeString(If(Symd, "")) & "' "
        tmpTable += vbLf & " AND prog_ymd <= '" & MySqlHelper.EscapeString(If(Eymd, "")) & "' "

        ' Weibgu filters only when its numeric value is positive, and Yuhyung only when it is 4 or
        ' more. Empty or smaller codes therefore include every visit kind or type.
        If Val(Weibgu) > 0 Then tmpTable += vbLf & " AND prog_weibgu = '" & MySqlHelper.EscapeString(If(Weibgu, "")) & "' "
        If Val(Yuhyung) >= 4 Then tmpTable += vbLf & " AND prog_yuhyung = '" & MySqlHelper.EscapeString(If(Yuhyung, "")) & "' "

        If Jinchal <> "" Then
            tmpTable += String.Format(" AND prog_jinchal = '{0}' ", MySqlHelper.EscapeString(If(Jinchal, "")))
        End If

        tmpTable += vbLf & " AND prog_dc <> '1' "

        ' The setting decides whether the newest dates come first. Within one date, rows stay
        ' ordered by time and prog_dup. Both orders keep equal dates adjacent, which the date
        ' batching in the loop relies on.
        If setting.Viewer_경과기록지최근부터 Then
            tmpTable += vbLf & " ORDER BY prog_ymd DESC, prog_time, prog_dup ASC "
        Else
            tmpTable += vbLf & " ORDER BY prog_ymd, prog_time, prog_dup ASC "

        End If


        dtMaster = My_SELECT(DbConnection, tmpTable, WSREC.DBDir)

        If dtMaster.Rows.Count = 0 Then
            '레코드가 존재하지 않습니다....
            dtMaster.Dispose()
            dtMaster = Nothing
            Return False
        End If

        Dim firstMake As Boolean = sprObj Is Nothing

        If firstMake Then
            SpreadMake(sprObj)
        End If


        progressFormHeaderDisplay(sprObj, ProgressHead)

        ' DoEvents lets the header paint. Because events can run while rows are drawn, each
        ' iteration checks whether the sheet was closed before touching it again.
        Application.DoEvents()

        emrCR = Nothing
        emrCC = 0

        For i = 0 To dtMaster.Rows.Count - 1

            If sprObj Is Nothing OrElse sprObj.IsDisposed Then
                dtMaster.Dispose()
                dtMaster = Nothing
                Return False
            End If

            Dim dr = dtMaster.Rows(i)
            Dim nr As DataRow = Nothing


            If i < dtMaster.Rows.Count - 1 Then nr = dtMaster.Rows(i + 1)

            ' The array is 1-based and slot 0 is never filled. progressNoteFormDisplay_sub reads
            ' from index 1 to UBound, so emrCC must match the last filled slot.
            emrCC += 1
            ReDim Preserve emrCR(emrCC)
            emrCR(emrCC) = New emrProgressRecord
            With emrCR(emrCC)
                .Saup = Trim(dr("prog_saup") & "")
                .Weibgu = Trim(dr("prog_weibgu") & "")
                .weibName = "입원"
                If Trim(.Weibgu) = "2" Then .weibName = "외래"
                .Chart = Trim(dr("prog_chart") & "")
                .Yuhyung = Trim(dr("prog_yuhyung") & "")
                .yuhyungName = YuhyungNameSeek(.Yuhyung)
                .Ymd = Trim(dr("prog_ymd") & "")
                .Jinchal = Trim(dr("prog_jinchal") & "")
                .jinchalName = jinchalNameSeek(.Jinchal, .Ymd, .docName, "")
                .progTime = Trim(dr("prog_time") & "")
                ' Stored note text carries escaped quotes, and \' is turned back into a plain
                ' quote.
                .Progress = Replace(Trim(dr("prog_progress") & ""), "\'", "'")
                .USERNAME = Trim(dr("prog_username") & "")
                ' isUserSign travels with the record. When no stored signature exists, it decides
                ' whether the member's or the doctor's signature image is loaded.
                .uName = userNameSeek(.USERNAME, .Jinchal, .isUserSign)
                If Not dr.IsNull("prog_insign") Then
                    .signFile = dr("prog_insign")

                    ' A stored signature shorter than 16 bytes, or one whose text is "0", is
                    ' treated as absent, so a fallback signature image is loaded instead.
                    If .signFile.Length < 16 Then .signFile = Nothing
                    If Not .signFile Is Nothing Then
                        If System.Text.Encoding.Default.GetString(.signFile) = "0" Then .signFile = Nothing
                    End If
                End If
            End With

            Dim goSign As Boolean = False

            ' A batch is flushed after the last row, or when the next row has a different
            ' prog_ymd. Example: rows dated D1, D1, D2 flush two records after the second row and
            ' one after the third.
            If nr Is Nothing Then
                goSign = True
            Else
                If emrCR(emrCC).Ymd <> Trim(nr("prog_ymd") & "") Then
                    goSign = True
                End If
            End If


            If goSign Then
                ' The eight-digit date is formatted through its numeric value into the bracketed
                ' pattern for the progress label.
                lblProgress_Read(Format(Val(emrCR(emrCC).Ymd), "(0000년 00월 00일)"))
                progressNoteFormDisplay_sub(sprObj, emrCR, tHanbang)
                emrCC = 0
                ' Resetting to slot 0 alone, with emrCC at 0, makes the next date's batch start
                ' again at index 1.
                ReDim emrCR(0)
                DoEvents(10)
            End If

        Next


        dtMaster.Dispose()
        If sprObj Is Nothing OrElse sprObj.IsDisposed Then Return False
        '기록지정리과정에서 요청 2019-05-20
        With sprObj.ActiveSheet
            ' If the last cell of the final row is empty, it receives a single space, so that row
            ' always holds a value in the last column.
            Dim lr As Integer = .RowCount - 1
            If lr > -1 AndAlso .Cells(lr, .ColumnCount - 1).Value = Nothing Then
                .Cells(lr, .ColumnCount - 1).Value = " "
            End If
        End With


        ' Printing happens only when this call created the sheet itself.
        If firstMake Then
            SpreadPrint(sprObj, "")
        End If

        Return True
    End Function

    ''' <summary>
    ''' Setting RowCount to 8 discards rows from any earlier display. Freezing those eight rows
    ''' keeps the header visible while notes scroll below it.
    ''' </summary>
    Private Sub progressFormHeaderDisplay(sprObj As FpSpread, gubunName As String)
        sprObj.SuspendLayout()

        With sprObj.ActiveSheet
            .RowCount = 8
            .FrozenRowCount = 8

            .HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
            .VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)

            With .PrintInfo
                .Margin.Left = 0
                .Margin.Right = 0
                .Margin.Top = 0
                .Margin.Bottom = 0

                .Orientation = PrintOrientation.Portrait
            End With

            With .Columns(7, 43) : .Width = 17 : End With
            With .Rows(3, 5) : .Height = 20 : End With


            Dim fTitle As New Font("돋움", 16, FontStyle.Bold Or FontStyle.Underline)
            Dim fNomal As New Font("돋움", 9)
            Dim fBold As Font = New Font(fNomal, FontStyle.Bold)

            ' With the mark shown, the title starts at column 8 and spans 31 columns. Without it,
            ' the title spans from column 0 across 39 columns.
            If WonbonMark Then
                AddWonbonMark(sprObj.ActiveSheet, 2, 1, 4, 7, FarPoint.Win.Spread.CellHorizontalAlignment.Left)
                AddSpanSet(sprObj.ActiveSheet, 2, 8, 3, 31, gubunName, fTitle, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Else
                AddSpanSet(sprObj.ActiveSheet, 2, 0, 3, 39, gubunName, fTitle, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            End If

            AddSpanSet(sprObj.ActiveSheet, 2, 40, 1, 5, "Hospital No.", fBold, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 2, 45, 1, 4, PatientRecord.Chart, fNomal, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 3, 40, 1, 4, "Name :", fBold, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 3, 44, 1, 5, PatientRecord.CSuname, fNomal, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 4, 39, 1, 5, "Sex / Age :", fBold, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 4, 44, 1, 5, PatientRecord.Sex & " / " & PatientRecord.Age, fNomal, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            ' Draws a box around the chart, name and sex/age block, covering rows 2 to 4 and
            ' columns 39 to 48.
            BorderSet(sprObj.ActiveSheet, 2, 39, 4, 48, Nothing, True, True, True, True)

            ' The three header bands are columns 1–6 (date), 7–43 (note) and 44–48 (sign).
            ' progressNoteFormDisplay_sub places its cells and vertical lines on the same
            ' boundaries.
            .AddSpanCell(6, 1, 2, 6)
            .Cells(6, 1).Value = "DATE"
            .Cells(6, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(6, 1).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(6, 1).Font = New Font("돋움", 9, FontStyle.Bold)

            .AddSpanCell(6, 7, 2, 37)
            .Cells(6, 7).Value = "N O T E"
            .Cells(6, 7).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(6, 7).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(6, 7).Font = New Font("돋움", 9, FontStyle.Bold)

            .AddSpanCell(6, 44, 2, 5)
            .Cells(6, 44).Value = "DR`S Sign"
            .Cells(6, 44).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(6, 44).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(6, 44).Font = New Font("돋움", 9, FontStyle.Bold)

            BorderSet(sprObj.ActiveSheet, 6, 1, 7, 48, Nothing, True, True, True, True)
            ' These inner lines at columns 6 and 43 split the framed header into the three bands.
            BorderSet(sprObj.ActiveSheet, 6, 6, 7, 6, Nothing, False, False, True, False)
            BorderSet(sprObj.ActiveSheet, 6, 43, 7, 43, Nothing, False, False, True, False)


        End With


        If Not sprObj Is Nothing AndAlso Not sprObj.IsDisposed Then sprObj.ResumeLayout()
    End Sub


    ''' <summary>
    ''' Appends one date's records after the current last row. For each record it writes a row with
    ''' date, visit kind and type, author and time, then one row per note line, then a signature
    ''' image spanning two rows from the first row.
    ''' </summary>
    Private Sub progressNoteFormDisplay_sub(sprObj As FpSpread, oepR As emrProgressRecord(), Optional tHanbang As Boolean = False)

        '<-여기서 부터는 경과기록지
        sprObj.SuspendLayout()

        Dim tc_NoteBody As New FarPoint.Win.Spread.CellType.TextCellType
        With tc_NoteBody
            .WordWrap = True
            .Multiline = True
        End With

        Dim rowIDX As Integer
        Dim l As Integer

        With sprObj.ActiveSheet
            ' A batch holding only slot 0 draws no records, but the bottom border is still
            ' redrawn.
            If UBound(oepR) > 0 Then

                For l = 1 To UBound(oepR)
                    .RowCount = .RowCount + 1

                    rowIDX = .RowCount - 1
                    .AddSpanCell(rowIDX, 1, 1, 6)
                    .Cells(rowIDX, 1).Value = vbFormat(oepR(l).Ymd, "0000년 00월 00일")
                    .Cells(rowIDX, 1).VerticalAlignment = CellVerticalAlignment.Center
                    .Cells(rowIDX, 1).HorizontalAlignment = CellHorizontalAlignment.Center

                    .AddSpanCell(rowIDX, 8, 1, 7)
                    .Cells(rowIDX, 8).Value = oepR(l).weibName & "/" & oepR(l).yuhyungName
                    .Cells(rowIDX, 8).VerticalAlignment = CellVerticalAlignment.Center
                    .Cells(rowIDX, 8).HorizontalAlignment = CellHorizontalAlignment.Left

                    .AddSpanCell(rowIDX, 16, 1, 4)
                    .Cells(rowIDX, 16).Value = "작성자 :"
                    .Cells(rowIDX, 16).VerticalAlignment = CellVerticalAlignment.Center
                    .Cells(rowIDX, 16).HorizontalAlignment = CellHorizontalAlignment.Right

                    .AddSpanCell(rowIDX, 20, 1, 5)
                    .Cells(rowIDX, 20).Value = oepR(l).uName
                    .Cells(rowIDX, 20).VerticalAlignment = CellVerticalAlignment.Center
                    .Cells(rowIDX, 20).HorizontalAlignment = CellHorizontalAlignment.Left

                    .AddSpanCell(rowIDX, 36, 1, 4)
                    .Cells(rowIDX, 36).Value = "시간 :"
                    .Cells(rowIDX, 36).VerticalAlignment = CellVerticalAlignment.Center
                    .Cells(rowIDX, 36).HorizontalAlignment = CellHorizontalAlignment.Right

                    .AddSpanCell(rowIDX, 40, 1, 4)
                    ' Takes the first four characters of progTime and shows them in the 00:00
                    ' pattern.
                    .Cells(rowIDX, 40).Value = vbFormat(Microsoft.VisualBasic.Left(oepR(l).progTime, 4), "00:00")
                    .Cells(rowIDX, 40).VerticalAlignment = CellVerticalAlignment.Center
                    .Cells(rowIDX, 40).HorizontalAlignment = CellHorizontalAlignment.Left

                    .Rows(rowIDX).Height = 20


                    Dim signPic As System.Drawing.Image = Nothing
                    ' The signature comes from the stored EMR blob when present. Otherwise it is
                    ' the member's signature if isUserSign is set, or else the doctor's signature
                    ' for Jinchal effective on Ymd.
                    If oepR(l).signFile Is Nothing Then
                        If oepR(l).isUserSign Then
                            'userSign
                            SignLoad_member(oepR(l).USERNAME, "", signPic, Nothing)
                        Else
                            'docSign
                            SignLoad_doctor(oepR(l).Jinchal, oepR(l).Ymd, "", signPic)
                        End If
                    Else
                        'EMR싸인
                        EMRSignRead(oepR(l).signFile, signPic)
                    End If
                    ' The row index is kept so the signature cell can be anchored to the record's
                    ' first row after the body rows are added.
                    Dim tmpRow = rowIDX

                    ' Draws a hairline under the record's first row, across the note columns only.
                    BorderSet(sprObj.ActiveSheet, rowIDX, 7, rowIDX, 43, New ComplexBorderSide(ComplexBorderSideStyle.HairLine, Color.Black), False, False, False, True)

                    .RowCount = .RowCount + 1


                    rowIDX = rowIDX + 1

                    ' Splits on LF, or on CR when there is no LF. With CRLF text, the CR stays at the end of each line.
                    Dim codeLines() = oepR(l).Progress.Split(vbLf)


                    ' A text with no LF yields a single piece here, and is then split on CR
                    ' instead. A one-line note stays one piece either way.
                    If codeLines.Count < 2 Then
                        codeLines = oepR(l).Progress.Split(vbCr)
                    End If


                    For ln = 0 To codeLines.Count - 1
                        .AddSpanCell(rowIDX, 8, 1, 35)
                        .Cells(rowIDX, 8).CellType = tc_NoteBody
                        .Cells(rowIDX, 8).Value = codeLines(ln)
                        ' The row height is the preferred height for the wrapped text plus 5%. For
                        ' example, a preferred height of 20 becomes 21.
                        .Rows(rowIDX).Height = (.GetPreferredRowHeight(rowIDX) * 1.05)

                        rowIDX = rowIDX + 1

                        ' Each pass inserts and spans the row that the next line will fill, so
                        ' after the last line a blank spanned row remains. Its tag is "" when
                        ' added after the first line and "F" after later lines.
                        .AddRows(rowIDX, 1)
                        .AddSpanCell(rowIDX, 8, 1, 35)
                        .Cells(rowIDX, 8).Tag = IIf(ln = 0, "", "F")
                    Next


                    ' The signature spans two rows and five columns, starting at the record's
                    ' first row, and is drawn with the stretch-scaled image cell type.
                    .AddSpanCell(tmpRow, 44, 2, 5)
                    .Cells(tmpRow, 44).CellType = imgCell_StretchScale
                    .Cells(tmpRow, 44).Value = signPic


                    ' The vertical lines are redrawn from row 8 down to the current row for every
                    ' record, so they stay continuous over everything drawn so far.
                    BorderSet(sprObj.ActiveSheet, 8, 1, rowIDX, 1, Nothing, True, False, False, False)
                    BorderSet(sprObj.ActiveSheet, 8, 6, rowIDX, 6, Nothing, False, False, True, False)
                    BorderSet(sprObj.ActiveSheet, 8, 43, rowIDX, 43, Nothing, False, False, True, False)
                    BorderSet(sprObj.ActiveSheet, 8, 48, rowIDX, 48, Nothing, False, False, True, False)
                Next
            End If

            'LastRow 의 하단 경계선 
            rowIDX = .RowCount - 1
            ' Whichever row is last after this batch gets the closing bottom border across columns
            ' 1 to 48.
            BorderSet(sprObj.ActiveSheet, rowIDX, 1, rowIDX, 48, Nothing, False, False, False, True)

            If Not sprObj Is Nothing AndAlso Not sprObj.IsDisposed Then sprObj.ResumeLayout()
        End With

    End Sub


End Class
