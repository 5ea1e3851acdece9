' Builds a printable nutrition-room meal record on a FarPoint spread for the patient held in
' PatientRecord, covering the date range and chart dates in an emrListRecord. BesikListFormDisplay
' drives the work. It draws the fixed header once through BesikListFormHeaderDisplay. Then, for
' each chart/date entry, it loads besiklist rows through BesikListRead into an
' EMRFoodManagementRecord array and hands that array to BesikListFormDisplay_sub. Each record
' holds four meal slots in eblR indices 1 to 4: breakfast, lunch, dinner and other. Records
' themselves start at array index 1, so slot 0 of both arrays is never filled here.
Imports pelnodexCalculateStructure
Imports pelnodexCalculateStructure.modCalculateStructure
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports pelnodexModels
Imports pelnodexModComSpread
Imports pelnodexModComSpread.modComSpread
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.SheetView
Imports GrapeCity.Win.PluginInputMan

Partial Public Class clsSprDisp

    ''' <summary>
    ''' ReDim with upper bound 4 replaces eblR with five fresh default elements (0 to 4), discarding
    ''' any meal data the record held before.
    ''' </summary>
    Private Sub efmRecordClear(ByRef tefmR As EMRFoodManagementRecord)
        With tefmR
            ReDim .eblR(4)
        End With

    End Sub
    ''' <summary>
    ''' Returns False when the list is Nothing or empty (nothing is drawn then), or when the spread
    ''' is disposed mid-run; otherwise True, even if no date produced any rows.
    ''' </summary>
    Friend Function BesikListFormDisplay(ByVal sprObj As FpSpread, elR As modEMRStructure.emrListRecord) As Boolean
        If elR.ciList Is Nothing OrElse elR.ciList.Count = 0 Then Return False
        BesikListFormHeaderDisplay(sprObj, elR.sSymd, elR.sEymd)
        ' Holds only slot 0 at first; BesikListRead grows it from index 1 upward.
        Dim oefmR(0) As EMRFoodManagementRecord
        For Each ciR As modEMRStructure.ChartInfo In elR.ciList
            ' DoEvents lets the form close while dates are still being read, so the sheet is
            ' checked after the pump before every date and the run stops with False once it is gone.
            DoEvents(10)
            If sprObj Is Nothing OrElse sprObj.IsDisposed Then Return False
            ' Reset for every date so records from the previous date are not drawn again under the
            ' next one.
            ReDim oefmR(0)
            ' Val drops non-digits and the mask splits the number 4-2-2, so "12345678" shows as
            ' "(1234년 56월 78일)".
            lblProgress_Read(Format(Val(ciR.Ymd), "(0000년 00월 00일)"))
            ' A False result (no rows, or a row with all four meal types blank) skips this date
            ' entirely, so nothing is drawn for it.
            If BesikListRead(ciR.Saup, ciR.Chart, ciR.Ymd, oefmR) = False Then Continue For

            BesikListFormDisplay_sub(sprObj, oefmR)
        Next

        Return True
    End Function

    ''' <summary>
    ''' Fills oefmR from index 1 with one record per besiklist row matching business, date and
    ''' chart, and returns True only when every row is read.
    ''' </summary>
    Private Function BesikListRead(ByVal Saup As String, ByVal Chart As String, Ymd As String, ByRef oefmR() As EMRFoodManagementRecord) As Boolean
        Dim myTable As DataTable = Nothing
        Dim SqlTxt As String = ""

        SqlTxt = " SELECT * FROM besiklist "
        ' Appending "" turns a Nothing argument into an empty string before escaping, and each
        ' value is escaped before it is placed inside the quoted literals.
        SqlTxt &= vbLf & " WHERE bl_saup = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Saup & "") & "' "
        SqlTxt &= vbLf & " AND bl_ymd = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Ymd & "") & "' "
        SqlTxt &= vbLf & " AND bl_chart = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Chart & "") & "' "

        myTable = My_SELECT(DbConnection, SqlTxt, WSREC.DBDir)
        ' With no matching rows the table is released and oefmR is left exactly as the caller
        ' passed it.
        If myTable.Rows.Count = 0 Then
            myTable.Dispose()
            myTable = Nothing
            Return False
        End If

        ' nn starts at 0 and is raised before use, so the first row lands at index 1.
        Dim nn As Integer
        For Each row As DataRow In myTable.Rows
            nn += 1

            ' Preserve keeps the records already filled while the array grows by one slot per row.
            ReDim Preserve oefmR(nn)
            efmRecordClear(oefmR(nn))
            With oefmR(nn)
                .Auto = row("bl_auto")
                .Saup = Trim(row("bl_saup") & "")
                .Chart = Trim(row("bl_chart") & "")
                .Ymd = Trim(row("bl_ymd") & "")
                ' When all four meal-type columns of any row are blank, the method returns False
                ' at once, and the caller then drops the whole date, including rows already read.
                If Trim(row("bl_b_gubun") & "") = "" And
                    Trim(row("bl_l_gubun") & "") = "" And
                    Trim(row("bl_d_gubun") & "") = "" And
                    Trim(row("bl_k_gubun") & "") = "" Then Return False


                '1.조식
                ReDim .eblR(4)


                ' A cancel flag of "1" leaves the slot with the defaults from the ReDim, so a
                ' cancelled meal carries empty fields.
                If Trim(Trim(row("bl_b_cancel") & "")) <> "1" Then
                    .eblR(1).Chk = Trim(row("bl_b_chk") & "")
                    .eblR(1).bName = Trim(row("bl_b_name") & "")
                    .eblR(1).bbName = Trim(row("bl_b_bname") & "")
                    .eblR(1).Calory = Trim(row("bl_b_calory") & "")
                    .eblR(1).Memo = Trim(row("bl_b_memo") & "")
                    ' oTime is cleared first and filled only when the check flag is exactly "1"
                    ' after trimming.
                    .eblR(1).oTime = ""
                    If Trim(.eblR(1).Chk) = "1" Then .eblR(1).oTime = modCommon.ktMyungSeek("2701")
                End If

                '2.중식
                If Trim(Trim(row("bl_l_cancel") & "")) <> "1" Then
                    ' Lunch repeats the breakfast pattern with the l-prefixed columns in slot 2.
                    .eblR(2).Chk = Trim(row("bl_l_chk") & "")
                    .eblR(2).bName = Trim(row("bl_l_name") & "")
                    .eblR(2).bbName = Trim(row("bl_l_bname") & "")
                    .eblR(2).Calory = Trim(row("bl_l_calory") & "")
                    .eblR(2).Memo = Trim(row("bl_l_memo") & "")
                    .eblR(2).oTime = ""
                    If Trim(.eblR(2).Chk) = "1" Then .eblR(2).oTime = modCommon.ktMyungSeek("2702")
                End If

                '3.석식
                If Trim(Trim(row("bl_d_cancel") & "")) <> "1" Then
                    ' Dinner uses the d-prefixed columns in slot 3.
                    .eblR(3).Chk = Trim(row("bl_d_chk") & "")
                    .eblR(3).bName = Trim(row("bl_d_name") & "")
                    .eblR(3).bbName = Trim(row("bl_d_bname") & "")
                    .eblR(3).Calory = Trim(row("bl_d_calory") & "")
                    .eblR(3).Memo = Trim(row("bl_d_memo") & "")
                    .eblR(3).oTime = ""
                    If Trim(.eblR(3).Chk) = "1" Then .eblR(3).oTime = modCommon.ktMyungSeek("2703")
                End If
                '4.기타
                If Trim(Trim(row("bl_K_cancel") & "")) <> "1" Then
                    ' Other meals use the k-prefixed columns in slot 4.
                    .eblR(4).Chk = Trim(row("bl_k_chk") & "")
                    .eblR(4).bName = Trim(row("bl_k_name") & "")
                    .eblR(4).bbName = Trim(row("bl_k_bname") & "")
                    .eblR(4).Calory = Trim(row("bl_k_calory") & "")
                    .eblR(4).Memo = Trim(row("bl_k_memo") & "")
                    .eblR(4).oTime = ""
                    If Trim(.eblR(4).Chk) = "1" Then .eblR(4).oTime = modCommon.ktMyungSeek("2704")
                End If

            End With
        Next

        myTable.Dispose()
        myTable = Nothing
        Return True
    End Function
    ''' <summary>
    ''' Lays out header rows 0 to 7 on a 50-column grid: title, patient and period lines, then a
    ''' two-row column header split into four meal blocks.
    ''' </summary>
    Private Sub BesikListFormHeaderDisplay(ByVal sprObj As FpSpread, ByVal Symd As String, ByVal Eymd As String)

        ' Layout is suspended while dozens of spans and widths change and is resumed at the end.
        sprObj.SuspendLayout()
        With sprObj.ActiveSheet

            ' Freezing all eight header rows keeps them on top while the date rows below scroll.
            .RowCount = 8
            .FrozenRowCount = 8

            ' Grid lines are turned off, so the only lines shown are the borders set explicitly
            ' below.
            .HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
            .VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
            ' Zero margins and landscape orientation give the printed page room for the wide meal
            ' columns.
            .PrintInfo.Margin.Left = 0
            .PrintInfo.Margin.Right = 0
            .PrintInfo.Margin.Top = 0
            .PrintInfo.Margin.Bottom = 0
            .PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape

            ' The title spans rows 0 and 1 across columns 0 to 49.
            Call AddSpanSet(sprObj.ActiveSheet, 0, 0, 2, 50, "【 영 양 실 처 리 기 록 】",
                            New Font("돋움", 16, FontStyle.Bold Or FontStyle.Underline),
                            CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

            ' Row 3 alternates label and value spans across columns 1 to 48, with values taken
            ' from PatientRecord.
            Call AddSpanSet(sprObj.ActiveSheet, 3, 1, 1, 5, "차트번호 :", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 3, 6, 1, 6, PatientRecord.Chart, Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 3, 12, 1, 5, "수진자명 :", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 3, 17, 1, 7, PatientRecord.CSuname, Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 3, 24, 1, 5, "성/나이 :", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 3, 29, 1, 8, PatientRecord.Sex & "/" & PatientRecord.Age, Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 3, 37, 1, 5, "생년월일 :", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 3, 42, 1, 7, vbFormat(PatientRecord.birthDay, "0000년 00월 00일"), Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

            ' Row 4 shows the print date, which is today, and the record period from Symd to Eymd.
            Call AddSpanSet(sprObj.ActiveSheet, 4, 1, 1, 5, "출력일자 :", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 4, 6, 1, 6, vbFormat(Date.Now, "yyyy-MM-dd"), Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

            Call AddSpanSet(sprObj.ActiveSheet, 4, 12, 1, 5, "기록기간 :", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 4, 17, 1, 12, vbFormat(Symd, "0000년 00월 00일") & "~" & vbFormat(Eymd, "0000년 00월 00일"), Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

            ' The date column spans both header rows over columns 1 to 4.
            Call AddSpanSet(sprObj.ActiveSheet, 6, 1, 2, 4, "배식일자", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

            ' Each meal block is 11 columns wide: C 1, time 1, diet 3, guardian 3, calories 2 and
            ' memo 1, so breakfast covers columns 5 to 15.
            Call AddSpanSet(sprObj.ActiveSheet, 6, 5, 1, 11, "아침", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 7, 5, 1, 1, "C", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 7, 6, 1, 1, "시간", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            .Columns(6).Width = 40
            Call AddSpanSet(sprObj.ActiveSheet, 7, 7, 1, 3, "식이", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 7, 10, 1, 3, "보호자", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 7, 13, 1, 2, "칼로리", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            .Columns(13).Width = 20
            .Columns(14).Width = 20
            Call AddSpanSet(sprObj.ActiveSheet, 7, 15, 1, 1, "메모", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            .Columns(15).Width = 80

            ' Lunch starts at 16, which is 5 + 11, and uses the same inner layout and widths.
            Call AddSpanSet(sprObj.ActiveSheet, 6, 16, 1, 11, "점심", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 7, 16, 1, 1, "C", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 7, 17, 1, 1, "시간", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            .Columns(17).Width = 40
            Call AddSpanSet(sprObj.ActiveSheet, 7, 18, 1, 3, "식이", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 7, 21, 1, 3, "보호자", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 7, 24, 1, 2, "칼로리", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            .Columns(24).Width = 20
            .Columns(25).Width = 20
            Call AddSpanSet(sprObj.ActiveSheet, 7, 26, 1, 1, "메모", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            .Columns(26).Width = 80

            ' Dinner covers columns 27 to 37 and other covers 38 to 48, each offset by another 11.
            Call AddSpanSet(sprObj.ActiveSheet, 6, 27, 1, 11, "저녁", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 7, 27, 1, 1, "C", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 7, 28, 1, 1, "시간", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            .Columns(28).Width = 40
            Call AddSpanSet(sprObj.ActiveSheet, 7, 29, 1, 3, "식이", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 7, 32, 1, 3, "보호자", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 7, 35, 1, 2, "칼로리", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            .Columns(35).Width = 20
            .Columns(36).Width = 20
            Call AddSpanSet(sprObj.ActiveSheet, 7, 37, 1, 1, "메모", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            .Columns(37).Width = 80

            Call AddSpanSet(sprObj.ActiveSheet, 6, 38, 1, 11, "기타", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 7, 38, 1, 1, "C", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 7, 39, 1, 1, "시간", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            .Columns(39).Width = 40
            Call AddSpanSet(sprObj.ActiveSheet, 7, 40, 1, 3, "식이", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 7, 43, 1, 3, "보호자", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 7, 46, 1, 2, "칼로리", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            .Columns(46).Width = 20
            .Columns(47).Width = 20
            Call AddSpanSet(sprObj.ActiveSheet, 7, 48, 1, 1, "메모", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            .Columns(48).Width = 80

            ' Boxes the two header rows over columns 1 to 48.
            Call BorderSet(sprObj.ActiveSheet, 6, 1, 7, 48, Nothing, True, True, True, True)

            ' Each number is the last column of a header cell, for example 9 ending breakfast's
            ' diet span 7 to 9; 48 is absent because it ends the box range above.
            Dim ArryCol() As Integer = {4, 5, 6, 9, 12, 14, 15, 16, 17, 20, 23, 25, 26, 27, 28, 31, 34, 36, 37, 38, 39, 42, 45, 47}
            For Each n As Integer In ArryCol
                Call BorderSet(sprObj.ActiveSheet, 6, n, 7, n, Nothing, False, False, True, False)
            Next

            ' Applies only to row 6 over the meal columns, the row that holds the meal titles
            ' above their sub-headings.
            Call BorderSet(sprObj.ActiveSheet, 6, 5, 6, 48, Nothing, False, False, False, True)
        End With
        ' The disposal check guards ResumeLayout, since the spread can be closed by the time the
        ' header is finished.
        If Not (sprObj Is Nothing OrElse sprObj.IsDisposed) Then sprObj.ResumeLayout()
    End Sub

End Class
