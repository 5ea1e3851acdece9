' Builds printable spreadsheet forms for the current patient from database rows: a
' medication-order sheet grouped by order date, and a single consultation record. Each public
' function queries the database and returns False when nothing matches. Otherwise it fills the
' given FpSpread, or one made by SpreadMake when none is passed, and prints that made spread at
' the end. The order path draws a fixed seven-row header first, then appends one block of rows per
' date. The consult path hands one filled record to consultFormDisplay_sub.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports FarPoint.CalcEngine
Imports Ookii.Dialogs.Wpf
Imports pelnodexControls.MSG
Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon.modEMRExec
Imports pelnodexModComSpread.modComSpread
Imports pelnodexModels.emrModel
Imports pelnodexModels.jsonFormat
Imports garviLin.modEMRManagement
Imports pelnodexModCommon.SprSearch
Imports pelnodexModCommon.SprSearch.SearchHelper
Imports garviLin.clsOCS
Imports MySql.Data.MySqlClient
Partial Public Class clsSprDisp


    ''' <summary>
    ''' Returns True once every matching order has been written. Returns False when the query finds
    ''' no rows or when the spread is closed while rows are being written. Symd and Eymd are
    ''' compared as strings against or_ymd and are inclusive at both ends. Each filter value is
    ''' escaped before it goes into the SQL text.
    ''' </summary>
    Function prnFormDisplay(ByVal sprObj As FpSpread, ByVal orGubun As String, ByVal Symd As String, ByVal Eymd As String) As Boolean
        Dim strsql As String

        strsql = " SELECT or_ymd, or_code, or_myung, or_ilto, or_haesu, or_chongto, or_yongbup, or_hcode, or_chamgo, or_onedose, or_interval, or_maxhaesu, or_eymd, or_insign FROM odr "
        strsql = strsql & vbLf & " WHERE or_gubun = '" & MySqlHelper.EscapeString(If(orGubun, "")) & "' "
        strsql = strsql & vbLf & " AND or_saup IN ('01', '02', '03', '04')"

        strsql = strsql & vbLf & " AND or_chart = '" & MySqlHelper.EscapeString(If(PatientRecord.Chart, "")) & "' "
        strsql = strsql & vbLf & " AND or_ymd >= '" & MySqlHelper.EscapeString(If(Symd, "")) & "' "
        strsql = strsql & vbLf & " AND or_ymd <= '" & MySqlHelper.EscapeString(If(Eymd, "")) & "' "
        strsql = strsql & vbLf & " AND or_dc <> '1' "
        ' Rows come back in or_dup order. The grouping below treats each run of consecutive rows
        ' with the same or_ymd as one date block.
        strsql = strsql & vbLf & " ORDER BY or_dup "

        Dim [oR] As DataTable

        [oR] = My_SELECT(DbConnection, strsql, WSREC.DBDir)

        If [oR].Rows.Count = 0 Then
            [oR].Dispose()
            [oR] = Nothing
            Return False
        End If

        ' Set only when the spread is created here, so that only a locally made spread is printed
        ' at the end. A spread passed in by the caller is just filled.
        Dim clsObj As Boolean = False

        If sprObj Is Nothing Then
            Call SpreadMake(sprObj)
            clsObj = True
        End If

        Call prnFormHeaderDisplay(sprObj)

        ' emrPrnR is used from index 1, because iCount is raised before each ReDim Preserve and
        ' slot 0 stays empty. This matches the 1-based loop in prnFormDisplay_sub.
        Dim emrPrnR() As emrPrnRecord, iCount As Integer

        For ix As Integer = 0 To [oR].Rows.Count - 1
            ' DoEvents below lets the UI run between date blocks, so the spread may be closed
            ' mid-run. This check stops the loop before it writes to a disposed control.
            If sprObj Is Nothing OrElse sprObj.IsDisposed = True Then
                [oR].Dispose()
                [oR] = Nothing
                Return False
            End If
            Dim dr As DataRow = [oR].Rows(ix)
            Dim dr1 As DataRow = Nothing
            ' dr1 is the next row, or Nothing on the last row. It is used only to see whether the
            ' date changes after this row.
            If ix < [oR].Rows.Count - 1 Then dr1 = [oR].Rows(ix + 1)

            iCount += 1
            ReDim Preserve emrPrnR(iCount)
            emrPrnR(iCount) = New emrPrnRecord

            With emrPrnR(iCount)
                .Ymd = Trim(dr!or_ymd & "")
                .Code = Trim(dr!or_code & "")
                .Myung = Trim(dr!or_myung & "")
                .haesu = CInt(dr!or_haesu)
                .ilto = CDbl(dr!or_ilto)
                .Chongto = CInt(dr!or_chongto)
                .Yongbup = Trim(dr!or_yongbup & "")
                .YongbupName = YongBupBrNameSeek(Trim(dr!or_hcode & ""), .Yongbup)
                .Chamgo = Trim(dr!or_chamgo & "")
                .EYmd = Trim(dr!or_eymd & "")

                .OneDose = Trim(dr!or_onedose & "")
                .Interval = Trim(dr!or_interval & "")
                .MaxHaesu = Trim(dr!or_maxhaesu & "")

            End With

            With emrPrnR(iCount)

                Dim prnYn As Boolean = False

                ' A block is flushed when this is the last row or the next row has a different
                ' date. With dates A, A, B, the first flush happens at index 1 with two records
                ' and the second at index 2 with one.
                If dr1 Is Nothing Then
                    prnYn = True
                Else
                    If .Ymd <> Trim(dr1!or_ymd & "") Then
                        prnYn = True
                    End If
                End If

                If prnYn = True Then

                    ' Val turns the date string into a number so that the 0000/00/00 placeholders
                    ' split an eight-digit value into year, month and day for the progress label.
                    Call lblProgress_Read(Format(Val(.Ymd), "(0000년 00월 00일)"))

                    Call prnFormDisplay_sub(sprObj, emrPrnR)

                    ' Resetting to a single empty slot 0 starts the next block. The flushed
                    ' records are dropped, not reused.
                    iCount = 0
                    ReDim emrPrnR(0)

                    Call DoEvents(10)
                End If
            End With
        Next

        [oR].Dispose()
        [oR] = Nothing

        If clsObj = True Then Call SpreadPrint(sprObj, "")

        Return True

    End Function

    ''' <summary>
    ''' Lays out rows 0 to 6 as a frozen header: the title across rows 1 to 3, a boxed patient block
    ''' in columns 40 to 48, and a two-row band of column titles in rows 5 and 6. Every column gets
    ''' width 25, so the span counts alone set each field's width.
    ''' </summary>
    Private Sub prnFormHeaderDisplay(ByVal sprObj As FpSpread)

        sprObj.SuspendLayout()

        With sprObj.ActiveSheet

            .RowCount = 7
            .FrozenRowCount = 7
            .HorizontalGridLine = New GridLine(GridLineType.None)
            .VerticalGridLine = New GridLine(GridLineType.None)

            .PrintInfo.Margin.Left = 10
            .PrintInfo.Margin.Right = 10
            .PrintInfo.Margin.Top = 10
            .PrintInfo.Margin.Bottom = 10
            .PrintInfo.Orientation = PrintOrientation.Landscape
            .Rows(3, 5).Height = 20

            .Cells(0, 49).Value = " "
            For ix As Integer = 0 To .ColumnCount - 1
                .Columns(ix).Width = 25
            Next

            ' AddSpanSet takes a start cell plus row and column counts, while BorderSet takes
            ' start and end cells. Here the title covers columns 0 to 38, and the border call
            ' below boxes rows 1 to 3, columns 40 to 48.
            Call AddSpanSet(sprObj.ActiveSheet, 1, 0, 3, 39, "PRN", New Font("돋움", 16, FontStyle.Bold Or FontStyle.Underline), CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

            Call AddSpanSet(sprObj.ActiveSheet, 1, 40, 1, 5, "Hospital No.", New Font("돋움", 9, FontStyle.Bold), CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 1, 45, 1, 4, PatientRecord.Chart, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            Call AddSpanSet(sprObj.ActiveSheet, 2, 40, 1, 5, "Name :", New Font("돋움", 9, FontStyle.Bold), CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 2, 45, 1, 4, PatientRecord.CSuname, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            Call AddSpanSet(sprObj.ActiveSheet, 3, 40, 1, 5, "Sex / Age :", New Font("돋움", 9, FontStyle.Bold), CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 3, 45, 1, 4, PatientRecord.Sex & " / " & PatientRecord.Age, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            Call BorderSet(sprObj.ActiveSheet, 1, 40, 3, 48, Nothing, True, True, True, True)

            Call AddSpanSet(sprObj.ActiveSheet, 5, 1, 2, 5, "DATE", New Font("돋움", 9, FontStyle.Bold), CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 5, 6, 2, 3, "코드", New Font("돋움", 9, FontStyle.Bold), CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 5, 9, 2, 13, "명칭", New Font("돋움", 9, FontStyle.Bold), CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 5, 22, 2, 2, "일투", New Font("돋움", 9, FontStyle.Bold), CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 5, 24, 2, 1, "D", New Font("돋움", 9, FontStyle.Bold), CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 5, 25, 2, 2, "총투", New Font("돋움", 9, FontStyle.Bold), CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 5, 27, 2, 3, "용법", New Font("돋움", 9, FontStyle.Bold), CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 5, 30, 2, 2, "1회용량", New Font("돋움", 9, FontStyle.Bold), CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 5, 32, 2, 4, "최소투여간격", New Font("돋움", 9, FontStyle.Bold), CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 5, 36, 2, 4, "1일최대사용량", New Font("돋움", 9, FontStyle.Bold), CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 5, 40, 2, 6, "참고사항", New Font("돋움", 9, FontStyle.Bold), CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 5, 46, 2, 3, "종료일자", New Font("돋움", 9, FontStyle.Bold), CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

            Call BorderSet(sprObj.ActiveSheet, 5, 1, 6, 48, Nothing, True, True, True, True)

            ' These are the start columns of every title span after the first. Setting only the
            ' first edge flag on each of them draws the dividers between fields. The same list
            ' appears in prnFormDisplay_sub and must change along with the spans.
            For Each ix As Integer In New Integer() {6, 9, 22, 24, 25, 27, 30, 32, 36, 40, 46}
                Call BorderSet(sprObj.ActiveSheet, 5, ix, 6, ix, Nothing, True, False, False, False)
            Next

        End With

        If sprObj IsNot Nothing AndAlso Not sprObj.IsDisposed Then
            sprObj.ResumeLayout()
        End If

    End Sub

    ''' <summary>
    ''' Appends one sheet row per record, starting at index 1 of oepR, and writes each field into
    ''' the same spans as the header titles. strYmd starts empty, so the first record always shows
    ''' its date, while later records with the same date leave that cell blank.
    ''' </summary>
    Private Sub prnFormDisplay_sub(ByVal sprObj As FpSpread, ByVal oepR() As emrPrnRecord)

        sprObj.SuspendLayout()

        Dim strYmd As String = ""
        Dim row As Integer

        With sprObj.ActiveSheet
            If oepR Is Nothing = False Then
                For ix As Integer = 1 To UBound(oepR)

                    .RowCount += 1
                    row = .RowCount - 1

                    If strYmd <> oepR(ix).Ymd Then
                        Call AddSpanSet(sprObj.ActiveSheet, row, 1, 1, 5, CStr(vbFormat(oepR(ix).Ymd, "0000년 00월 00일")), Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Top)
                        strYmd = oepR(ix).Ymd
                    End If

                    Call AddSpanSet(sprObj.ActiveSheet, row, 6, 1, 3, oepR(ix).Code, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
                    Call AddSpanSet(sprObj.ActiveSheet, row, 9, 1, 13, oepR(ix).Myung, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
                    Call AddSpanSet(sprObj.ActiveSheet, row, 22, 1, 2, CStr(oepR(ix).ilto), Nothing, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
                    Call AddSpanSet(sprObj.ActiveSheet, row, 24, 1, 1, CStr(oepR(ix).haesu), Nothing, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
                    Call AddSpanSet(sprObj.ActiveSheet, row, 25, 1, 2, CStr(oepR(ix).Chongto), Nothing, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
                    Call AddSpanSet(sprObj.ActiveSheet, row, 27, 1, 3, oepR(ix).YongbupName, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
                    Call AddSpanSet(sprObj.ActiveSheet, row, 30, 1, 2, oepR(ix).OneDose, Nothing, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
                    Call AddSpanSet(sprObj.ActiveSheet, row, 32, 1, 4, oepR(ix).Interval, Nothing, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
                    Call AddSpanSet(sprObj.ActiveSheet, row, 36, 1, 4, oepR(ix).MaxHaesu, Nothing, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
                    Call AddSpanSet(sprObj.ActiveSheet, row, 40, 1, 6, oepR(ix).Chamgo, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

                    ' End dates whose first four characters are 9999 leave the cell empty. Other
                    ' end dates pass through Val, which keeps only the leading number, before the
                    ' 0000-00-00 pattern splits them.
                    If Mid(oepR(ix).EYmd, 1, 4) <> "9999" Then
                        Call AddSpanSet(sprObj.ActiveSheet, row, 46, 1, 3, CStr(vbFormat(CStr(Val(oepR(ix).EYmd)), "0000-00-00")), Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    End If

                    ' Each row gets side edges across columns 1 to 48, plus the same field
                    ' dividers as the header band.
                    Call BorderSet(sprObj.ActiveSheet, row, 1, row, 48, Nothing, True, False, True, False)
                    For Each ix1 As Integer In New Integer() {6, 9, 22, 24, 25, 27, 30, 32, 36, 40, 46}
                        Call BorderSet(sprObj.ActiveSheet, row, ix1, row, ix1, Nothing, True, False, False, False)
                    Next

                Next

                ' Sets only the last edge flag, and only on the final appended row, so the closing
                ' line appears once per date block rather than under every row.
                Call BorderSet(sprObj.ActiveSheet, .RowCount - 1, 1, .RowCount - 1, 48, Nothing, False, False, False, True)
            End If
        End With

        If sprObj IsNot Nothing AndAlso Not sprObj.IsDisposed Then
            sprObj.ResumeLayout()
        End If

    End Sub

    ''' <summary>
    ''' Shows one consultation identified by its con_auto value, optionally narrowed to one
    ''' receiving doctor code. Returns False when no row matches; otherwise only the first returned
    ''' row is used.
    ''' </summary>
    Function consultFormDisplay(ByVal sprObj As FpSpread, ByVal Auto As Integer, Optional ByVal toJinchal As String = "") As Boolean
        Dim strsql As String

        strsql = " SELECT con_saup, con_ymd, con_tojinchal, con_fromjinchal, con_request, con_consult FROM consult "
        ' Auto is an Integer, so it is appended unquoted. The optional toJinchal text is escaped
        ' before use.
        strsql = strsql & vbLf & " WHERE con_auto = " & Auto & " "
        If toJinchal <> "" Then strsql = strsql & String.Format(" AND con_tojinchal = '{0}'", MySqlHelper.EscapeString(toJinchal))

        Dim [oR] As DataTable

        [oR] = My_SELECT(DbConnection, strsql, WSREC.DBDir)

        If [oR].Rows.Count = 0 Then
            [oR] = Nothing
            Return False
        End If

        Dim clsObj As Boolean = False

        If sprObj Is Nothing Then
            Call SpreadMake(sprObj)
            clsObj = True
        End If

        With [oR].Rows(0)

            Dim csr As New emrConsultRecord

            csr.Saup = Trim(.Item("con_saup") & "")
            csr.Ymd = Trim(.Item("con_ymd") & "")
            csr.toJinchal = Trim(.Item("con_tojinchal") & "")
            ' csr.Kwamok is passed to each doctorNameSeek call and read right after it. The
            ' receiving department name therefore uses its value after the first lookup, and the
            ' sending department name uses its value after the second. Keep these lines in this
            ' order.
            csr.toDoctorName = doctorNameSeek(csr.toJinchal, csr.Ymd, csr.Kwamok)
            csr.toKwaMyung = ktMyungSeek("16" & csr.Kwamok)
            csr.fromJinchal = Trim(.Item("con_fromjinchal") & "")
            csr.fromDoctorName = doctorNameSeek(csr.fromJinchal, csr.Ymd, csr.Kwamok)
            csr.fromKwaMyung = ktMyungSeek("16" & csr.Kwamok)
            csr.Request = Trim(.Item("con_request") & "")
            csr.Consult = Trim(.Item("con_consult") & "")

            ' The row's values are already copied into csr, so the table is released before the
            ' form is drawn.
            [oR].Dispose()
            [oR] = Nothing

            Call consultFormDisplay_sub(sprObj, csr)

        End With

        If clsObj = True Then Call SpreadPrint(sprObj, "")

        Return True

    End Function

End Class
