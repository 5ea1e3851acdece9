' Lays out two kinds of medical chart reports on a FarPoint spread sheet: request-form rows and a
' physical-therapy record. For physical therapy, it loads a code-to-name dictionary from the
' common-code table and builds one UNION ALL query over the monthly chart tables in the requested
' range. The result rows are ordered by date and handed to physicaltherapyFormDisplay_sub one day
' at a time, after the header has reset the sheet to five frozen rows. The hanbang flag picks the
' h-prefixed table family throughout, and the patient fields come from the shared PatientRecord.
Imports pelnodexModCommon
Imports pelnodexModComSpread
Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient

Partial Public Class clsSprDisp

#Region "Sub - 의뢰서"
    ''' <summary>
    ''' Appends one sheet row per record, starting at array index 1 so slot 0 is never shown. Each
    ''' row is spread over column spans between 1 and 48 with top alignment. oebR must be an array,
    ''' since UBound is called on it directly.
    ''' </summary>
    Private Sub breportFormDisplay_sub(ByVal sprObj As FpSpread, ByVal oebR() As emrBreportRecord)
        Dim r As Integer
        Dim i As Integer

        sprObj.SuspendLayout()

        Dim font As New Font("돋움", 9)
        Dim spr As SheetView = sprObj.ActiveSheet

        ' An array holding only slot 0 has UBound 0, so no rows are added.
        If UBound(oebR) > 0 Then
            For i = 1 To UBound(oebR)
                spr.RowCount += 1
                r = spr.RowCount - 1

                Call AddSpanSet(sprObj.ActiveSheet, r, 1, 1, 5, vbFormat(oebR(i).Ymd, "0000-00-00"), font, sVert:=CellVerticalAlignment.Top)
                Call AddSpanSet(sprObj.ActiveSheet, r, 6, 1, 2, oebR(i).WeibName, font, sVert:=CellVerticalAlignment.Top)
                Call AddSpanSet(sprObj.ActiveSheet, r, 8, 1, 5, vbFormat(oebR(i).BalhangYmd, "0000-00-00"), font, sVert:=CellVerticalAlignment.Top)
                Call AddSpanSet(sprObj.ActiveSheet, r, 13, 1, 4, oebR(i).ysCode, font, sHori:=CellHorizontalAlignment.Left, sVert:=CellVerticalAlignment.Top)
                Call AddSpanSet(sprObj.ActiveSheet, r, 17, 1, 8, oebR(i).ysName, sHori:=CellHorizontalAlignment.Left, sVert:=CellVerticalAlignment.Top)
                Call AddSpanSet(sprObj.ActiveSheet, r, 25, 1, 5, oebR(i).Num, font, sVert:=CellVerticalAlignment.Top)

                '20201204 ADD()    
                Dim txtcell As New FarPoint.Win.Spread.CellType.TextCellType
                ' The result text gets its own word-wrapping, multiline text cell spanning columns
                ' 30 to 44, so long results break inside the span instead of being cut off.
                CType(txtcell, FarPoint.Win.Spread.CellType.EditBaseCellType).WordWrap = True
                txtcell.Multiline = True

                spr.AddSpanCell(r, 30, 1, 15)
                spr.Cells(r, 30).CellType = txtcell

                spr.Cells(r, 30).Value = oebR(i).Result
                spr.Cells(r, 30).VerticalAlignment = CellVerticalAlignment.Top
                spr.Cells(r, 30).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left

                ' This must run after the result value is set, because the preferred height is
                ' measured from the wrapped text; it is then enlarged by 10%, e.g. 40 becomes 44.
                spr.SetRowHeight(r, spr.GetPreferredRowHeight(r) * 1.1)

                Call AddSpanSet(sprObj.ActiveSheet, r, 45, 1, 4, oebR(i).docName, font, sHori:=CellHorizontalAlignment.Left, sVert:=CellVerticalAlignment.Top)

                ' These are the last columns of each span (5, 7, 12, 16, 24, 29, 44), i.e. every
                ' span end except 48, giving a separator between fields.
                For Each itm As Integer In {5, 7, 12, 16, 24, 29, 44}
                    Call BorderSet(sprObj.ActiveSheet, r, itm, r, itm, Nothing, False, False, True, False)
                Next
            Next
        End If
        ' r still holds the index of the last row added in the loop, or 0 if none was added.
        Call BorderSet(sprObj.ActiveSheet, r, 1, r, 48, Nothing, True, False, True, True)

        spr = Nothing
        ' Pairs with the SuspendLayout at the start and skips a control that is already gone.
        If Not sprObj Is Nothing Then
            If (Not sprObj.IsDisposed) Then sprObj.ResumeLayout()
        End If
    End Sub
#End Region

#Region "물리치료(재활치료)"
    ''' <summary>
    ''' Returns False when the gd table is missing, no monthly chart table exists in the range, the
    ''' query is empty, or the spread disappears while rows are being drawn; otherwise True. Symd
    ''' and Eymd are eight-digit yyyyMMdd strings. Passing Nothing for sprObj makes the function
    ''' create its own spread and print it at the end.
    ''' </summary>
    Public Function physicaltherapyFormDisplay(ByVal sprObj As FpSpread, ByVal Symd As String, ByVal Eymd As String, Optional ByVal Weibgu As String = Nothing, Optional ByVal Yuhyung As String = Nothing, Optional ByVal tHanbang As Boolean = False, Optional ByVal Jinchal As String = "") As Boolean
        Dim oebRs() As emrPhysicalTherapyRecord = Nothing
        Dim SQL As String
        '20190103 공통코드로직을 dictionary로
        Dim dict_CommonCode As New Dictionary(Of String, String)()
        ' Keys are the two characters after the "19" prefix of kt_code. Dictionary.Add throws if
        ' two codes share the same key.
        SQL = " SELECT MID(kt_code, 3, 2) AS code, kt_myung "
        SQL &= vbLf & " FROM " & IIf(tHanbang, "hkt", "kt")
        SQL &= vbLf & " WHERE LEFT(kt_code, 2) = '19' "
        SQL &= vbLf & " AND kt_kita = '" & IIf(tHanbang, "02", "04") & "' "

        Dim mtable As DataTable
        mtable = My_SELECT(DbConnection, SQL, WSREC.DBDir)
        If mtable.Rows.Count > 0 Then
            For Each mrow As DataRow In mtable.Rows
                Dim tCode As String = Trim(mrow("code") & "")
                Dim tMyung As String = Trim(mrow("kt_myung") & "")

                dict_CommonCode.Add(tCode, tMyung)
            Next
        End If
        mtable.Dispose()
        mtable = Nothing

        Dim tGubun As String = If(tHanbang, "02", "04")
        ' For example, the non-hanbang case gives gubun "04" and master table gd04.
        Dim tTable As String = If(tHanbang, "hgd", "gd") & tGubun

        If TableExists(WSREC.DBDir, tTable) = False Then Return False

        Dim tTable2 As String = If(tHanbang, "hptlist", "ptlist")

        Dim BdateS As Date
        Dim BdateE As Date
        Dim ST As Date
        Dim tSQL As System.Text.StringBuilder

        ' Val reduces the string to digits, and the format inserts dashes so CDate can parse a
        ' yyyy-MM-dd text.
        BdateS = CDate(Format(Val(Symd), "0000-00-00"))
        BdateE = CDate(Format(Val(Eymd), "0000-00-00"))
        ST = BdateS
        tSQL = New System.Text.StringBuilder()
        ' Each pass covers one calendar month starting with the start month, and months without a
        ' chyyyyMM table are skipped. The fixed-width yyyyMM strings compare correctly as text, so
        ' the loop ends right after the end month.
        Do
            Dim tTable2yyyymm As String = If(tHanbang, "hch", "ch") & Format(ST, "yyyyMM")

            If TableExists(WSREC.DBDir, tTable2yyyymm) Then
                ' UNION ALL is needed only between blocks, so the first month found adds none.
                If tSQL.ToString() <> "" Then tSQL.AppendLine("UNION ALL")
                tSQL.AppendLine(" SELECT gd_weibgu, gd_chamgo, gd_cusername, ch_auto, ch_ymd, ch_chk, ch_values, ch_ilto, ch_haesu, ch_myung, ch_mcodegubun, ch_sebugubun, ch_opuser, pl_chk, pl_opuser, pl_opsign, pl_stime, pl_etime ")
                tSQL.AppendLine(" FROM " & tTable & ", " & tTable2yyyymm)
                ' The outer join keeps chart rows that have no non-cancelled therapy-list row;
                ' their pl_ columns then come back null, which the reads below handle with & ""
                ' and IsDBNull.
                tSQL.AppendLine(" LEFT OUTER JOIN " & tTable2)
                tSQL.AppendLine(" ON ch_auto = pl_chauto AND ch_ymd = pl_ymd AND pl_dc <> '1' ")
                tSQL.AppendLine(" WHERE gd_auto = ch_gdauto ")
                tSQL.AppendLine(" AND ch_gubun = '" & tGubun & "' ")
                tSQL.AppendLine(" AND ch_chart = '" & MySqlHelper.EscapeString(PatientRecord.Chart & "") & "' ")
                tSQL.AppendLine(" AND ch_ymd >= '" & MySqlHelper.EscapeString(Symd) & "' ")
                tSQL.AppendLine(" AND ch_ymd <= '" & MySqlHelper.EscapeString(Eymd) & "' ")

                ' Val of Nothing or an empty string is 0, so the ward filter applies only to a
                ' positive code and the type filter only to values of 4 or more.
                If Val(Weibgu) > 0 Then
                    tSQL.AppendLine(" AND ch_weibgu = '" & MySqlHelper.EscapeString(Weibgu) & "' ")
                End If

                If Val(Yuhyung) >= 4 Then
                    tSQL.AppendLine(" AND ch_yuhyung = '" & MySqlHelper.EscapeString(Yuhyung) & "' ")
                End If

                If Not Jinchal = "" Then
                    tSQL.AppendLine($" AND ch_jinchal = '{MySqlHelper.EscapeString(Jinchal)}' ")   ' 20210316
                End If
                tSQL.AppendLine(" AND ch_dc <> '1' ")
            End If

            ST = ST.AddMonths(1)
            If Format(ST, "yyyyMM") > Format(BdateE, "yyyyMM") Then
                Exit Do
            End If
        Loop

        ' No monthly table in the range means there is nothing to query.
        If tSQL.ToString() = "" Then Return False


        ' Ordering by date, then ch_auto, keeps each day's rows adjacent, which the date-change
        ' grouping below depends on.
        SQL = " SELECT * FROM (" & tSQL.ToString() & ") tbl " &
              " ORDER BY ch_ymd, ch_auto "

        Dim table As DataTable = My_SELECT(DbConnection, SQL, WSREC.DBDir)

        If table.Rows.Count = 0 Then
            table.Dispose()
            table = Nothing
            Return False
        End If

        Dim bCreate As Boolean = (sprObj Is Nothing)

        If bCreate Then SpreadMake(sprObj)
        ' The header sets RowCount to 5, discarding any rows already on the sheet.
        physicaltherapyFormHeaderDisplay(sprObj, Symd, Eymd)

        Dim Rc As Integer = 0

        For Ri As Integer = 0 To table.Rows.Count - 1
            ' DoEvents after each day lets the UI close the spread, so it is checked again on
            ' every row.
            If sprObj Is Nothing Then
                table.Dispose()
                table = Nothing
                Return False
            Else
                If sprObj.IsDisposed Then
                    table.Dispose()
                    table = Nothing
                    Return False
                End If
            End If

            Dim row As DataRow = table.Rows(Ri)
            Dim row_n As DataRow = Nothing

            ' A look-ahead to the next row detects where the current date ends.
            If Ri < table.Rows.Count - 1 Then
                row_n = table.Rows(Ri + 1)
            End If

            Rc += 1

            ' Rc starts at 1 after each flush, so the batch is 1-based with slot 0 left empty,
            ' growing by one per row.
            ReDim Preserve oebRs(Rc)
            oebRs(Rc) = New emrPhysicalTherapyRecord

            With oebRs(Rc)
                ' Only "1" maps to 입원; any other value, including null, becomes 외래.
                .GdWeibgu = If(Trim(row("gd_weibgu") & "") = "1", "입원", "외래")
                .GdChamgo = Trim(row("gd_chamgo") & "")
                .GdcUserName = Trim(row("gd_cusername") & "")
                .ChOpUser = Trim(row("ch_opuser") & "")
                .ChYmd = Trim(row("ch_ymd") & "")
                .ChChk = Trim(row("ch_chk") & "")
                .ChValues = Trim(row("ch_values") & "")
                ' A non-numeric or null ch_ilto leaves the field at its default value.
                If IsNumeric(row("ch_ilto")) Then
                    .Chilto = row("ch_ilto")
                End If
                .ChHaesu = Val(row("ch_haesu"))
                .ChMyung = Trim(row("ch_myung") & "")
                .ChmCodeGubun = Trim(row("ch_mcodegubun") & "")
                .ChSebuGubun = Trim(row("ch_sebugubun") & "")
                .PlChk = Trim(row("pl_chk") & "")
                .PlopUser = Trim(row("pl_opuser") & "")
                ' The signature stays a raw object and becomes Nothing when the column is null.
                .PlopSign = IIf(IsDBNull(row("pl_opsign")), Nothing, row("pl_opsign"))
                .PlsTime = Trim(row("pl_stime") & "")
                .PleTime = Trim(row("pl_etime") & "")


                Dim bIsNewDate As Boolean = False

                ' A day's rows are flushed on the last row, or when the next row has another date.
                If row_n Is Nothing Then
                    bIsNewDate = True
                Else
                    If .ChYmd <> Trim(row_n("ch_ymd") & "") Then
                        bIsNewDate = True
                    End If
                End If

                ' For dates A, A, B, the second row flushes a batch of two and the third a batch
                ' of one. Each flush passes the code dictionary and then resets the batch to a
                ' single empty slot.
                If bIsNewDate Then
                    Call lblProgress_Read(Format(Val(.ChYmd), "(0000년 00월 00일)"))
                    physicaltherapyFormDisplay_sub(sprObj, oebRs, dict_CommonCode)
                    Rc = 0

                    ReDim oebRs(0)
                    DoEvents(10)
                End If

            End With
        Next

        table.Dispose()
        table = Nothing

        ' Only a spread created inside this call is printed here.
        If bCreate Then SpreadPrint(sprObj, "")
        Return True

    End Function

    ''' <summary>
    ''' Sets up a five-row frozen header with no gridlines, 10-unit margins and portrait printing.
    ''' Rows 0 to 2 hold the title across columns 0 to 49, row 3 holds the patient fields and
    ''' period, and row 4 holds the column headings.
    ''' </summary>
    Private Sub physicaltherapyFormHeaderDisplay(ByVal sprObj As FpSpread, ByVal Symd As String, ByVal Eymd As String)
        sprObj.SuspendLayout()

        Dim spr As SheetView = sprObj.ActiveSheet

        spr.RowCount = 5
        spr.FrozenRowCount = 5

        spr.HorizontalGridLine = New GridLine(GridLineType.None)
        spr.VerticalGridLine = New GridLine(GridLineType.None)

        spr.PrintInfo.Margin.Left = 10
        spr.PrintInfo.Margin.Right = 10
        spr.PrintInfo.Margin.Top = 10
        spr.PrintInfo.Margin.Bottom = 10

        spr.PrintInfo.Orientation = PrintOrientation.Portrait

        spr.Cells(0, 49).Value = " "
        Call AddSpanSet(sprObj.ActiveSheet, 0, 0, 3, 50, "<  P H Y S I C A L   T H E R A P Y  >", New Font("돋움", 20, FontStyle.Bold Or FontStyle.Underline), sHori:=2)

        Call AddSpanSet(sprObj.ActiveSheet, 3, 1, 1, 3, "차트번호 :")
        Call AddSpanSet(sprObj.ActiveSheet, 3, 4, 1, 5, PatientRecord.Chart, sHori:=1)

        Call AddSpanSet(sprObj.ActiveSheet, 3, 9, 1, 3, "수진자명 :")
        Call AddSpanSet(sprObj.ActiveSheet, 3, 12, 1, 6, PatientRecord.CSuname, sHori:=1)

        Call AddSpanSet(sprObj.ActiveSheet, 3, 18, 1, 4, "성별/나이 :")
        Call AddSpanSet(sprObj.ActiveSheet, 3, 22, 1, 2, PatientRecord.Sex)
        Call AddSpanSet(sprObj.ActiveSheet, 3, 24, 1, 1, "/")
        Call AddSpanSet(sprObj.ActiveSheet, 3, 25, 1, 2, PatientRecord.Age)

        Call AddSpanSet(sprObj.ActiveSheet, 3, 27, 1, 2, "병실 :")
        Call AddSpanSet(sprObj.ActiveSheet, 3, 29, 1, 6, vbFormat(PatientRecord.bsCode, "000/0000/00"), sHori:=1)

        Call AddSpanSet(sprObj.ActiveSheet, 3, 35, 1, 4, "출력기간 :")
        Call AddSpanSet(sprObj.ActiveSheet, 3, 39, 1, 10, vbFormat(Symd, "0000-00-00") & " ~ " & vbFormat(Eymd, "0000-00-00"), sHori:=1)

        Call AddSpanSet(sprObj.ActiveSheet, 4, 1, 1, 5, "날짜")
        Call AddSpanSet(sprObj.ActiveSheet, 4, 6, 1, 6, "작업구분")
        Call AddSpanSet(sprObj.ActiveSheet, 4, 12, 1, 2, "외/입")
        Call AddSpanSet(sprObj.ActiveSheet, 4, 14, 1, 3, "시행")
        Call AddSpanSet(sprObj.ActiveSheet, 4, 17, 1, 15, "TREATMENT 항 목")
        Call AddSpanSet(sprObj.ActiveSheet, 4, 32, 1, 2, "횟수")
        Call AddSpanSet(sprObj.ActiveSheet, 4, 34, 1, 7, "치료시간")
        Call AddSpanSet(sprObj.ActiveSheet, 4, 41, 1, 5, "처리자")
        Call AddSpanSet(sprObj.ActiveSheet, 4, 46, 1, 3, "Sign")
        Call BorderSet(sprObj.ActiveSheet, 4, 1, 4, 48, Nothing, False, True, False, True)

        ' These are the first columns of each heading span plus 49. The outer edges 1 and 49 are
        ' drawn black and the inner dividers light gray.
        For Each itm As Integer In {1, 6, 12, 14, 17, 32, 34, 41, 46, 49}
            Dim Clr As Color
            If itm = 1 OrElse itm = 49 Then
                Clr = Color.Black
            Else
                Clr = Color.FromArgb(211, 211, 211)
            End If
            Call BorderSet(sprObj.ActiveSheet, 4, itm, 4, itm, New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.ThinDot, Clr), True, False, False, False)
        Next

        ' Balances the SuspendLayout at the top of this method.
        If Not sprObj Is Nothing Then
            If (Not sprObj.IsDisposed) Then sprObj.ResumeLayout()
        End If

    End Sub
#End Region

End Class
