' Fills a FarPoint spread with a patient's medication and injection record, replaces a sheet with
' an examination-result sheet, or places an eye-operation bitmap. mdFormDisplay passes a
' certification check, queries the md or hmd table, draws a seven-row frozen header through
' mdFormHeaderDisplay, then cuts the date-ordered rows into one batch per date and hands each
' batch to mdFormDisplay_sub, which appends rows and borders below the current last row. Patient
' identity comes from the shared PatientRecord. mdFormDisplay and InputDisplay make a spread
' through SpreadMake when given Nothing, and print it through SpreadPrint only in that case.
Option Strict Off
Option Explicit On

Imports pelnodexModCommon.Cert
Imports pelnodexModCommon
Imports pelnodexModComSpread
Imports pelnodexRefInterface
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class clsSprDisp

    ''' <summary>
    ''' Doubles backslashes and single quotes and turns Nothing into an empty string, so a value
    ''' such as O'Neil becomes O''Neil inside the quoted SQL literal.
    ''' </summary>
    Private Shared Function SqlTextLiteral(value As String) As String
        Return If(value, "").Replace("\", "\\").Replace("'", "''")
    End Function

    Public Function mdFormDisplay(sprObj As FarPoint.Win.Spread.FpSpread, Symd As String, Eymd As String, Optional Yuhyung As String = Nothing, Optional tHanbang As Boolean = False, Optional Jinchal As String = "", Optional ChamgoNoDisp As Boolean = False) As Boolean

        ' The certification check runs before any query. A False result returns at once, so
        ' nothing is drawn.
        Dim certChecker = New EMRCertCheck(RequestKind.EMRCertMdFormDisplay) With {.Chart = PatientRecord.Chart, .sYmd = Symd, .eYmd = Eymd, .jinchal = Jinchal}
        If certChecker.CertCheck = False Then
            Return False
        End If

        Dim ThisOne As emrMdRecord()
        Dim strSql As String
        Dim sthr As String
        Dim di As Integer
        Dim DT As DataTable
        Dim IsCreateSpread As Boolean

        ' The table name is one of two fixed values and is concatenated without escaping. The hmd
        ' table is read only when tHanbang is set.
        sthr = IIf(tHanbang, "hmd", "md")

        strSql = " SELECT md_ymd, md_hcode, md_yscode, md_etc1, md_jyauto, md_saup, md_chart, " & " md_yongbup, md_chamgo, md_ilto, md_chk1, md_chk2, md_chk3, md_chk4, " & " md_chk5, md_chk6, md_user1, md_user2, md_user3, md_user4, md_user5, " & " md_user6, md_time1, md_time2, md_time3, md_time4, md_time5, md_time6 " & " FROM " & sthr
        strSql = strSql & vbLf & " WHERE md_chart = '" & SqlTextLiteral(PatientRecord.Chart) & "' "
        strSql = strSql & vbLf & " AND md_saup IN ('01', '02', '03', '04') "
        ' md_ymd is compared as text, so the range holds only while both bounds and the column
        ' share the same fixed-width digit form, as the header's 0000/00/00 formatting expects.
        strSql = strSql & vbLf & " AND md_ymd >= '" & SqlTextLiteral(Symd) & "' "
        strSql = strSql & vbLf & " AND md_ymd <= '" & SqlTextLiteral(Eymd) & "' "
        strSql = strSql & vbLf & " AND md_dc <> '1' "
        ' Only Hcode 03 and 04 rows are read, which are the two codes mdFormDisplay_sub labels as
        ' Medicine and Injection.
        strSql = strSql & vbLf & " AND md_hcode IN ( '03', '04') "

        ' Yuhyung defaults to Nothing, which VB compares as equal to "". The default therefore
        ' adds no filter.
        If Yuhyung <> "" Then
            strSql = strSql & String.Format(" AND md_yuhyung = '{0}'", SqlTextLiteral(Yuhyung))
        End If
        If Jinchal <> "" Then
            strSql = strSql & String.Format(" AND md_jinchal = '{0}'", SqlTextLiteral(Jinchal))
        End If

        ' Ordering by md_ymd first keeps rows of the same date next to each other, which the
        ' per-date break logic below relies on.
        strSql = strSql + vbLf + " ORDER BY md_ymd, md_weymd ASC, md_dup ASC "

        DT = My_SELECT(DbConnection, strSql, WSREC.DBDir)

        ' An empty result returns False before any spread is created or any header is drawn.
        If DT.Rows.Count = 0 Then
            DT.Dispose()
            DT = Nothing
            Return False
        End If

        IsCreateSpread = (sprObj Is Nothing)
        If IsCreateSpread = True Then
            Call SpreadMake(sprObj)

        End If
        ' The header is drawn once, before any data rows. It resets RowCount to 7, so rows already
        ' on a passed-in spread are dropped.
        Call mdFormHeaderDisplay(sprObj, Symd, Eymd, tHanbang)


        ' di counts the records in the current date batch. ThisOne is filled from index 1, leaving
        ' slot 0 unused, to match mdFormDisplay_sub's loop from 1 to UBound.
        di = 0
        For i As Integer = 0 To DT.Rows.Count - 1
            ' Checked on every row, so a spread disposed while the loop is running stops the fill
            ' and returns False.
            If sprObj Is Nothing OrElse sprObj.IsDisposed Then
                DT.Dispose()
                DT = Nothing
                Return False
            End If

            Dim R = DT.Rows(i)
            Dim nR As DataRow = Nothing
            ' nR looks one row ahead so the code can tell when the current date ends. It stays
            ' Nothing on the last row.
            If i < DT.Rows.Count - 1 Then
                nR = DT.Rows(i + 1)
            End If

            di = di + 1
            ' ReDim Preserve grows the batch by one slot per row. It also works on the first pass,
            ' when ThisOne is still Nothing.
            ReDim Preserve ThisOne(di)
            ThisOne(di) = New emrMdRecord

            With ThisOne(di)
                ' The arrays are sized 0 to 6 but only indexes 1 to 6 are used, matching the
                ' md_chk1 to md_chk6 columns and the six dose slots.
                ReDim .Chk(6)
                ReDim .User(6)
                ReDim .Time(6)

                .Hcode = Trim(R("md_hcode") & "")
                .Ymd = Trim(R("md_ymd") & "")
                .Yscode = Trim(R("md_yscode") & "")
                .Etc1 = Trim(R("md_etc1") & "")
                ' When md_etc1 is blank, the name shown comes from jyNameSeek instead.
                If .Etc1 = "" Then
                    .Etc1 = jyNameSeek(R("md_jyauto"), (Trim(R("md_saup") & "")), Trim(R("md_chart") & ""), .Ymd, False)
                End If


                .Yongbup = Trim(R("md_yongbup") & "")
                If ChamgoNoDisp Then
                    .Chamgo = ""
                Else
                    .Chamgo = Trim(R("md_chamgo") & "")
                End If

                ' ilto is set only for numeric values. Otherwise it keeps the emrMdRecord default.
                If IsNumeric(R("md_ilto")) Then .ilto = R("md_ilto")


                For ti As Integer = 1 To 6
                    .Chk(ti) = Trim(R("md_chk" & ti) & "")
                    .User(ti) = Trim(R("md_user" & ti) & "")
                    .Time(ti) = Trim(R("md_time" & ti) & "")
                Next

                Dim BreakFlag As Boolean = False

                ' A batch is flushed on the last row or when the next row's date differs. For
                ' dates A, A, B, the first flush happens after row 2 with two records, and the
                ' second after row 3 with one.
                If nR Is Nothing Then
                    BreakFlag = True
                ElseIf .Ymd <> Trim(nR("md_ymd") & "") Then
                    BreakFlag = True
                End If


                If BreakFlag Then
                    lblProgress_Read(Format(Val(.Ymd), "(0000년 00월 00일)"))
                    mdFormDisplay_sub(sprObj, ThisOne, tHanbang)
                    ' Resetting di and shrinking ThisOne back to index 0 makes the next date batch
                    ' start again at slot 1.
                    di = 0
                    ReDim ThisOne(0)

                    DoEvents(10)
                End If
            End With
        Next

        DT.Dispose()
        DT = Nothing

        ' Only a spread made here is printed. A caller-supplied spread is left on screen.
        If IsCreateSpread = True Then
            Call SpreadPrint(sprObj, "")
        End If

        Return True
    End Function
    ''' <summary>
    ''' Rebuilds the active sheet as a seven-row frozen header. Rows 1 and 2 hold the title, rows 3
    ''' and 4 hold patient, ward and period details, row 5 holds the legend, and row 6 holds the
    ''' column captions.
    ''' </summary>
    Private Sub mdFormHeaderDisplay(sprObj As FarPoint.Win.Spread.FpSpread, Symd As String, Eymd As String, Optional tHanbang As Boolean = False)
        Dim sv0 As SheetView

        ' SuspendLayout is paired with the ResumeLayout at the end, which runs only if the spread
        ' is still alive.
        sprObj.SuspendLayout()

        sv0 = sprObj.ActiveSheet
        With sprObj.ActiveSheet
            Dim sFont As New Font("돋움", 10)

            ' FrozenRowCount matches RowCount, so all seven header rows stay fixed while the data
            ' rows scroll.
            .RowCount = 7
            .FrozenRowCount = 7

            .HorizontalGridLine = New GridLine(0)
            .VerticalGridLine = New GridLine(0)

            .PrintInfo.Margin.Left = 10
            .PrintInfo.Margin.Right = 10
            .PrintInfo.Margin.Top = 10
            .PrintInfo.Margin.Bottom = 10
            .PrintInfo.Orientation = PrintOrientation.Landscape

            .Columns(5, 7).Width = 21 + 1
            .Columns(8, 23).Width = 40

            .Cells(0, 49).Value = ""

            Dim PstCaption As String = "【 " & If(tHanbang, "한  방  ", "") & "투  약  주  사  기  록  지 】"
            Dim nFont As New Font("돋움", 16, FontStyle.Bold)

            ' With WonbonMark set, the title spans columns 1 to 43 and leaves columns 44 to 48 for
            ' the mark. Otherwise the title spans columns 1 to 49.
            If WonbonMark = True Then
                .Rows(1, 2).Height = 25
                AddSpanSet(sv0, 1, 1, 2, 43, PstCaption, nFont, 2, 2)
                AddWonbonMark(sv0, 1, 44, 2, 48, 3)

            Else
                .Rows(1, 2).Height = 20
                AddSpanSet(sv0, 1, 1, 2, 49, PstCaption, nFont, 2, 2)
            End If


            AddSpanSet(sprObj.ActiveSheet, 3, 5, 1, 4, "차트번호 :", sFont, 2, 2)
            AddSpanSet(sprObj.ActiveSheet, 3, 9, 1, 4, PatientRecord.Chart, sFont, 1, 2)
            AddSpanSet(sprObj.ActiveSheet, 3, 15, 1, 3, "수진자명 :", sFont, 2, 2)
            AddSpanSet(sprObj.ActiveSheet, 3, 18, 1, 3, PatientRecord.CSuname, sFont, 1, 2)
            AddSpanSet(sprObj.ActiveSheet, 3, 21, 1, 2, "성별 :", sFont, 2, 2)
            AddSpanSet(sprObj.ActiveSheet, 3, 23, 1, 1, PatientRecord.Sex, sFont, 2, 2)
            AddSpanSet(sprObj.ActiveSheet, 3, 26, 1, 2, "나이 :", sFont, 2, 2)
            AddSpanSet(sprObj.ActiveSheet, 3, 28, 1, 1, PatientRecord.Age, sFont, 3, 2)
            AddSpanSet(sprObj.ActiveSheet, 3, 29, 1, 1, "세", sFont, 1, 2)
            AddSpanSet(sprObj.ActiveSheet, 3, 37, 1, 4, "병      실 :", sFont, 2, 2)
            AddSpanSet(sprObj.ActiveSheet, 3, 41, 1, 6, vbFormat(PatientRecord.bsCode, "000/0000/00"), sFont, 1, 2)


            AddSpanSet(sprObj.ActiveSheet, 4, 5, 1, 4, "입원일자 :", sFont, 2, 2)
            AddSpanSet(sprObj.ActiveSheet, 4, 9, 1, 4, vbFormat(PatientRecord.Ibymd, "0000년 00월 00일"), sFont, 1, 2)
            AddSpanSet(sprObj.ActiveSheet, 4, 15, 1, 3, "기록기간 :", sFont, 2, 2)
            ' Val turns each date string into a number so the custom numeric format can insert the
            ' unit characters. For example, 12345678 formats as 1234년 56월 78일.
            AddSpanSet(sprObj.ActiveSheet, 4, 18, 1, 10, String.Format("{0:0000년 00월 00일}~{1:0000년 00월 00일}", Val(Symd), Val(Eymd)), sFont, 1, 2)

            AddSpanSet(sprObj.ActiveSheet, 4, 37, 1, 4, "출력일자 :", sFont, 2, 2)
            AddSpanSet(sprObj.ActiveSheet, 4, 41, 1, 6, Format(Date.Now, "yyyy년 MM월 dd일"), sFont, 1, 2)

            AddSpanSet(sprObj.ActiveSheet, 5, 43, 1, 6, "※ √: 처리   R : Refuse", Nothing, 3, 2)


            AddSpanSet(sprObj.ActiveSheet, 6, 1, 1, 4, "일자", Nothing, 2, 2)
            AddSpanSet(sprObj.ActiveSheet, 6, 5, 1, 3, "코드", Nothing, 2, 2)
            AddSpanSet(sprObj.ActiveSheet, 6, 8, 1, 6, "처방명", Nothing, 2, 2)
            AddSpanSet(sprObj.ActiveSheet, 6, 14, 1, 4, "용법", Nothing, 2, 2)
            AddSpanSet(sprObj.ActiveSheet, 6, 18, 1, 6, "참고사항", Nothing, 2, 2)
            AddSpanSet(sprObj.ActiveSheet, 6, 24, 1, 1, "일투", Nothing, 2, 2)
            .Columns(24).Width = 35 + 1

            ' Six dose slots of four columns each start at column 25: C at 25+4i, nurse across
            ' 26+4i and 27+4i, and time at 28+4i. For i=5 these are 45, 46 to 47, and 48.
            ' mdFormDisplay_sub writes its data to the same columns as 21+4ti for ti from 1 to 6.
            For i As Integer = 0 To 5
                AddSpanSet(sprObj.ActiveSheet, 6, 25 + (i * 4), 1, 1, "C", Nothing, 2, 2)
                AddSpanSet(sprObj.ActiveSheet, 6, 26 + (i * 4), 1, 2, "간호사", Nothing, 2, 2)
                AddSpanSet(sprObj.ActiveSheet, 6, 28 + (i * 4), 1, 1, "시간", Nothing, 2, 2)
                .Columns(28 + (i * 4)).Width = 35 + 1
            Next
            '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
            '■ >>> Border 설정
            BorderSet(sprObj.ActiveSheet, 6, 1, 6, 48, Nothing, True, True, True, True)
            ' Columns 26, 28, 30 and the other even columns up to 48 fall on nurse or time columns
            ' inside a slot and get light gray lines. Field starts and each slot's C column get
            ' black lines.
            Dim xCol() As Integer = {5, 8, 14, 18, 24, 25, 26, 28, 29, 30, 32, 33, 34, 36, 37, 38, 40, 41, 42, 44, 45, 46, 48}
            For Each vcol As Integer In xCol
                Dim bColor As Color = Color.Black
                Select Case vcol
                    Case 26, 28, 30, 32, 34, 36, 38, 40, 42, 44, 46, 48
                        bColor = Color.FromArgb(211, 211, 211)
                    Case Else
                        bColor = Color.Black
                End Select
                BorderSet(sprObj.ActiveSheet, 6, vcol, 6, vcol, New ComplexBorderSide(CType(6, ComplexBorderSideStyle), bColor), True, False, False, False) '// TOP
            Next
            '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■

        End With

        sv0 = Nothing

        If sprObj IsNot Nothing AndAlso sprObj.IsDisposed = False Then
            sprObj.ResumeLayout()
        End If

    End Sub

    ''' <summary>
    ''' Appends one sheet row per record in a one-date batch below the existing rows, then draws
    ''' borders over exactly the appended range.
    ''' </summary>
    Private Sub mdFormDisplay_sub(sprObj As FarPoint.Win.Spread.FpSpread, omdR() As emrMdRecord, Optional tHanbang As Boolean = False)
        Dim iRow As Integer
        Dim s_Row As Integer

        sprObj.SuspendLayout()

        Dim sYmd As String = ""
        Dim sHcode As String = ""

        Dim fontDefault As Font = New Font("돋움", 9)

        ' A Nothing batch appends no rows. Slot 0 of the array is always skipped.
        If omdR Is Nothing = False Then
            ' s_Row holds the index of the first appended row and marks where the border range
            ' starts.
            s_Row = sprObj.ActiveSheet.RowCount
            For md As Integer = 1 To UBound(omdR)
                With omdR(md)
                    With sprObj.ActiveSheet
                        .RowCount = .RowCount + 1
                        iRow = sprObj.ActiveSheet.RowCount - 1
                    End With

                    ' Within one batch the date changes only once, so the date appears only on the
                    ' batch's first row. When a label row is inserted, the date sits on that label
                    ' row.
                    If sYmd <> .Ymd Then
                        AddSpanSet(sprObj.ActiveSheet, iRow, 1, 1, 4, vbFormat(.Ymd, "0000-00-00"), fontDefault, 2, 2)
                        sYmd = .Ymd
                    End If


                    ' Outside tHanbang, each change of Hcode writes a Medicine or Injection label
                    ' on the current row, then adds a fresh row for the record itself. sHcode is
                    ' local, so labels start over in every date batch.
                    If tHanbang = False AndAlso sHcode <> .Hcode Then
                        Select Case .Hcode
                            Case "03"
                                AddSpanSet(sprObj.ActiveSheet, iRow, 8, 1, 6, "Medicine", fontDefault, 1, 2)
                            Case "04"
                                AddSpanSet(sprObj.ActiveSheet, iRow, 8, 1, 6, "Injection", fontDefault, 1, 2)
                        End Select
                        iRow += 1

                        With sprObj.ActiveSheet
                            .RowCount = .RowCount + 1
                        End With
                        sHcode = .Hcode
                    End If

                    AddSpanSet(sprObj.ActiveSheet, iRow, 5, 1, 3, .Yscode, fontDefault, 1, 2)

                    AddSpanSet(sprObj.ActiveSheet, iRow, 8, 1, 6, .Etc1, fontDefault, 1, 2)
                    AddSpanSet(sprObj.ActiveSheet, iRow, 14, 1, 4, .Yongbup, fontDefault, 1, 2)
                    AddSpanSet(sprObj.ActiveSheet, iRow, 18, 1, 6, .Chamgo, fontDefault, 1, 2)
                    AddSpanSet(sprObj.ActiveSheet, iRow, 24, 1, 1, .ilto, fontDefault, 3, 2)

                    ' Chk value 1 shows √ and value 2 shows R, as the header legend states. Any
                    ' other value leaves the C cell blank.
                    For ti As Integer = 1 To 6
                        Dim sv As String = ""
                        Select Case .Chk(ti)
                            Case "1"
                                sv = "√"
                            Case "2"
                                sv = "R"
                        End Select
                        AddSpanSet(sprObj.ActiveSheet, iRow, 21 + (ti * 4), 1, 1, sv, fontDefault, 2, 2)
                        AddSpanSet(sprObj.ActiveSheet, iRow, 22 + (ti * 4), 1, 2, .User(ti), fontDefault, 2, 2)
                        AddSpanSet(sprObj.ActiveSheet, iRow, 24 + (ti * 4), 1, 1, vbFormat(.Time(ti), "00:00"), fontDefault, 2, 2)
                    Next


                End With


            Next
            '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
            '■ >>> Border 설정
            Dim xCol() As Integer = {5, 8, 14, 18, 24, 25, 26, 28, 29, 30, 32, 33, 34, 36, 37, 38, 40, 41, 42, 44, 45, 46, 48}
            For Each vcol As Integer In xCol
                Dim bColor As Color = Color.Black
                Select Case vcol
                    Case 26, 28, 30, 32, 34, 36, 38, 40, 42, 44, 46, 48
                        bColor = Color.FromArgb(211, 211, 211)
                    Case Else
                        bColor = Color.Black
                End Select
                ' iRow is the last row written, so the borders cover s_Row through iRow, including
                ' any label rows.
                BorderSet(sprObj.ActiveSheet, s_Row, vcol, iRow, vcol, New ComplexBorderSide(CType(6, ComplexBorderSideStyle), bColor), True, False, False, False) '// TOP
            Next

            With sprObj.ActiveSheet
                ' Frames the whole appended block across columns 1 to 48, the same span the header
                ' border uses.
                BorderSet(sprObj.ActiveSheet, s_Row, 1, iRow, 48, Nothing, True, False, True, True)
            End With
            '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
        End If

        If sprObj IsNot Nothing AndAlso sprObj.IsDisposed = False Then
            sprObj.ResumeLayout()
        End If

    End Sub

    ''' <summary>
    ''' Replaces the active sheet with the SheetView built by 검안실검사결과 for gubun and the period. The
    ''' new sheet keeps the old sheet's name and Tag, so anything that finds the sheet by those
    ''' values still works.
    ''' </summary>
    Public Function InputDisplay(gubun As String, sprObj As FarPoint.Win.Spread.FpSpread, Symd As String, Eymd As String) As Boolean
        Dim IsCreateSpread As Boolean
        IsCreateSpread = (sprObj Is Nothing)
        If IsCreateSpread = True Then
            Call SpreadMake(sprObj)
        End If

        Dim lastSheetName As String = Nothing
        Dim lastSheetTag As Object = Nothing
        If Not IsCreateSpread Then
            lastSheetName = (sprObj.ActiveSheet.SheetName)
            lastSheetTag = sprObj.ActiveSheet.Tag
        End If

        Dim frmPrint = New 검안실검사결과

        Dim emrInputPrintSheet As SheetView = frmPrint.GetSheetView(gubun, PatientRecord, Symd, Eymd)

        ' When no sheet is produced, the function returns True and leaves the spread untouched. A
        ' spread made here is then neither filled nor printed.
        If emrInputPrintSheet Is Nothing Then
            Return True
        Else
            If Not IsCreateSpread Then
                emrInputPrintSheet.SheetName = lastSheetName
                emrInputPrintSheet.Tag = lastSheetTag
            End If
            ' The old active sheet is removed before the new one is added, so the sheet count
            ' stays the same.
            sprObj.Sheets.Remove(sprObj.ActiveSheet)

            sprObj.Sheets.Add(emrInputPrintSheet)
            sprObj.ActiveSheet = emrInputPrintSheet

            If sprObj IsNot Nothing AndAlso sprObj.IsDisposed = False Then
                sprObj.ResumeLayout()
            End If
            If IsCreateSpread = True Then

                SpreadPrint(sprObj, "")
            End If

            Return True
        End If
    End Function


    ''' <summary>
    ''' Draws the bitmap for eoAuto at row 0, column 0 of the active sheet. No spread is made here,
    ''' so sprObj must already exist, and a missing bitmap returns False.
    ''' </summary>
    Public Function EyeOpDisplay(sprObj As FarPoint.Win.Spread.FpSpread, eoAuto As Long) As Boolean

        Dim eoBm As System.Drawing.Bitmap = PrintManager.GetEyeOpBitmap(eoAuto)
        If eoBm Is Nothing Then Return False

        ScanImageInsert(eoBm, 0, 0, sprObj, sprObj.ActiveSheetIndex, True)

        Return True
    End Function

End Class
