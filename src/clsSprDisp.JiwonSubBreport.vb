' Fills a FarPoint Spread sheet with two kinds of tables: a per-record grid built from an
' emrJiwonCodeListRecord array, and a listing read from the breport table. breportFormDisplay
' drives the second path. It redraws a six-row frozen header with breportHeaderDisplay. Then, for
' each ChartInfo in the record's ciList, it loads matching breport rows through breportRead into a
' 1-based array and passes that array to breportFormDisplay_sub. Rows are appended after any rows
' already on the sheet, so the header must be drawn first. Fields are laid out as column spans
' over columns 1 to 48, with a single-column border closing each span.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient

Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread
Imports pelnodexModels.modEmrBasCodeCls
Imports pelnodexModels.modEMRStructure
Imports pelnodexModels.modEMRQuery
Imports pelnodexModels.modEMRQueryType

Partial Public Class clsSprDisp

    ''' <summary>
    ''' Appends one sheet row for each record in oejclR, starting at index 1; element 0 is never
    ''' read, so an array whose UBound is 0 draws nothing. Columns 1 to 12 have the same layout for
    ''' every Gubun. Columns 13 to 48 use a separate layout for "01"/"02", for "03" and for "05".
    ''' Any other Gubun leaves those columns empty apart from the row outline.
    ''' </summary>
    Private Sub jiwonFormDisplay_sub(ByVal sprObj As FpSpread, ByVal Gubun As String, ByVal oejclR() As emrJiwonCodeListRecord, Optional ByVal tHanbang As Boolean = False)
        '----------------------------------------------------------------------------------------------------
        '기능     : 지원통합
        '인수     : oejclR As emrJiwonCodeListRecord()
        '----------------------------------------------------------------------------------------------------

        sprObj.SuspendLayout()

        ' Holds the index of the row just appended for the current record.
        Dim RcDisp As Integer
        '---------------------------------------
        Dim i As Integer, j As Integer
        ' sYmd and sysCode keep the previous row's date and code, so a repeated value is written
        ' only on the first row of a run.
        Dim sYmd As String = ""
        Dim sysCode As String = ""
        '---------------------------------------

        With sprObj.ActiveSheet
            If UBound(oejclR) > 0 Then
                ' With a UBound of 3, records 1, 2 and 3 each produce exactly one new row, in
                ' array order.
                For j = 1 To UBound(oejclR)
                    ' Growing RowCount by one keeps existing rows, such as a header, and places
                    ' this record on a new last row.
                    .RowCount += 1
                    RcDisp = .RowCount - 1
                    With oejclR(j)
                        ' The date span over columns 1–4 is written only when the trimmed date
                        ' changes. For example, three consecutive records with one date followed
                        ' by a fourth with another date show the date on the first and fourth rows
                        ' only. The comparison is with the previous record only, so equal dates
                        ' that are not adjacent are written again.
                        If sYmd <> Trim(.Date) Then
                            AddSpanSet(sprObj.ActiveSheet, RcDisp, 1, 1, 4, vbFormat(.Date, "0000-00-00"), Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                            sYmd = Trim(.Date)
                        End If
                        ' These fixed spans cover columns 5–7, 8–9 and 10–11; the border loop near
                        ' the end of the row closes them at columns 7, 9 and 11.
                        AddSpanSet(sprObj.ActiveSheet, RcDisp, 5, 1, 3, .JinchalName, Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                        AddSpanSet(sprObj.ActiveSheet, RcDisp, 8, 1, 2, .KwamokName, Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                        AddSpanSet(sprObj.ActiveSheet, RcDisp, 10, 1, 2, .WeibName, Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                        ' Column 12 is a single checkbox cell that is ticked only when CheckFlag
                        ' is exactly "1". Any other value, including one with spaces, leaves it
                        ' unticked.
                        CheckBoxSet(sprObj.ActiveSheet, RcDisp, 12, 1, 1, "", Nothing, CBool(IIf(.CheckFlag = "1", True, False)), FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, "L")
                        Select Case Gubun
                            Case "01", "02"
                                ' Code and name are written only when ysCode differs from the
                                ' value written on an earlier row in this call. For example, codes
                                ' A, A, B show on the first and third rows. Unlike the date, the
                                ' code is compared without Trim.
                                If sysCode <> .ysCode Then
                                    AddSpanSet(sprObj.ActiveSheet, RcDisp, 13, 1, 4, .ysCode, Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                                    AddSpanSet(sprObj.ActiveSheet, RcDisp, 17, 1, 15, .ysMyung, Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                                    sysCode = .ysCode
                                End If
                                ' Numeric fields are converted with CStr and right-aligned in
                                ' columns 32–34, 35–36 and 37–38. The spans at 39–40 and 41–48
                                ' then complete the row up to column 48.
                                AddSpanSet(sprObj.ActiveSheet, RcDisp, 32, 1, 3, CStr(.Ilto), Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Right, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                                AddSpanSet(sprObj.ActiveSheet, RcDisp, 35, 1, 2, CStr(.Haesu), Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Right, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                                AddSpanSet(sprObj.ActiveSheet, RcDisp, 37, 1, 2, CStr(.Chongto), Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Right, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                                AddSpanSet(sprObj.ActiveSheet, RcDisp, 39, 1, 2, .Hyang, Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                                AddSpanSet(sprObj.ActiveSheet, RcDisp, 41, 1, 8, .yongbupName, Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                                Dim RcBn As Integer
                                ' Each RcBn is the last column of a span: 12 for the checkbox,
                                ' then 16 (13–16), 31 (17–31), 34, 36, 38 and 40. Column 48 gets
                                ' its edge from the full-row border drawn after the Select.
                                For i = 0 To 6
                                    Select Case i
                                        Case 0 : RcBn = 12
                                        Case 1 : RcBn = 16
                                        Case 2 : RcBn = 31
                                        Case 3 : RcBn = 34
                                        Case 4 : RcBn = 36
                                        Case 5 : RcBn = 38
                                        Case 6 : RcBn = 40
                                    End Select
                                    BorderSet(sprObj.ActiveSheet, RcDisp, RcBn, RcDisp, RcBn, Nothing, False, False, True, False)
                                Next

                            Case "03" '아포
                                ' A single TextCellType with wrapping is created. mText refers to
                                ' that same object, so columns 27 and 33 share one cell-type
                                ' instance, and changing its settings affects both.
                                Dim tText As New FarPoint.Win.Spread.CellType.TextCellType
                                tText.Multiline = True
                                tText.WordWrap = True
                                Dim mText As FarPoint.Win.Spread.CellType.TextCellType = tText
                                Dim smyung As String
                                ' subMyung falls back to ysMyung only when it is Nothing or empty;
                                ' a whitespace-only subMyung is still shown.
                                smyung = If(String.IsNullOrEmpty(.subMyung), .ysMyung, .subMyung)

                                ' Cell types are set before the text is written and before the row
                                ' height is measured, so the wrapped text in these two spans
                                ' counts toward the height.
                                sprObj.ActiveSheet.Cells(RcDisp, 27).CellType = mText
                                sprObj.ActiveSheet.Cells(RcDisp, 33).CellType = mText
                                AddSpanSet(sprObj.ActiveSheet, RcDisp, 13, 1, 3, .ysCode, Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                                AddSpanSet(sprObj.ActiveSheet, RcDisp, 16, 1, 2, .subCode, Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                                AddSpanSet(sprObj.ActiveSheet, RcDisp, 18, 1, 9, smyung, Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                                AddSpanSet(sprObj.ActiveSheet, RcDisp, 27, 1, 6, .Values, Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                                AddSpanSet(sprObj.ActiveSheet, RcDisp, 33, 1, 6, .Jungsang, Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                                AddSpanSet(sprObj.ActiveSheet, RcDisp, 39, 1, 2, .SutakName, Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                                ' Both timestamps are passed through vbFormat with the same
                                ' date-time mask and placed in spans 41–43 and 44–46.
                                AddSpanSet(sprObj.ActiveSheet, RcDisp, 41, 1, 3, vbFormat(.acDate, "0000-00-00 00:00:00"), Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                                AddSpanSet(sprObj.ActiveSheet, RcDisp, 44, 1, 3, vbFormat(.opDate, "0000-00-00 00:00:00"), Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                                ' The elapsed-time span at 47–48 is filled only when either part
                                ' is positive. With opMin 0 and opSec 0 the cell stays blank; with
                                ' opMin 0 and opSec 12 it is written.
                                If .opMin > 0 Or .opSec > 0 Then
                                    AddSpanSet(sprObj.ActiveSheet, RcDisp, 47, 1, 2, vbFormat(CStr(.opMin), "#,##0") & ":" & vbFormat(CStr(.opSec), "00"), Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                                End If
                                ' A code type of "M" tints columns 13–48 of this row only; columns
                                ' 1–12 keep their default background.
                                If .mCodeGubun = "M" Then
                                    sprObj.ActiveSheet.Cells(RcDisp, 13, RcDisp, 48).BackColor = Color.FromArgb(255, 224, 192)
                                End If
                                ' The height is recomputed after every cell of the row is filled,
                                ' so the multi-line text in columns 27 and 33 fits. Measuring
                                ' earlier would size the row for empty cells.
                                sprObj.ActiveSheet.Rows(RcDisp).Height = sprObj.ActiveSheet.GetPreferredRowHeight(RcDisp)
                                Dim RcBn As Integer
                                ' Borders fall on 12, 15, 17, 26, 32, 38, 40, 43 and 46. These are
                                ' the checkbox column and the last column of the spans 13–15,
                                ' 16–17, 18–26, 27–32, 33–38, 39–40, 41–43 and 44–46.
                                For i = 0 To 8
                                    Select Case i
                                        Case 0 : RcBn = 12
                                        Case 1 : RcBn = 15
                                        Case 2 : RcBn = 17
                                        Case 3 : RcBn = 26
                                        Case 4 : RcBn = 32
                                        Case 5 : RcBn = 38
                                        Case 6 : RcBn = 40
                                        Case 7 : RcBn = 43
                                        Case 8 : RcBn = 46
                                    End Select
                                    BorderSet(sprObj.ActiveSheet, RcDisp, RcBn, RcDisp, RcBn, Nothing, False, False, True, False)
                                Next

                            Case "05" '엑추얼
                                ' Unlike "01"/"02", this layout writes the code and name on every
                                ' row, with no suppression of repeated codes.
                                AddSpanSet(sprObj.ActiveSheet, RcDisp, 13, 1, 3, .ysCode, Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                                AddSpanSet(sprObj.ActiveSheet, RcDisp, 16, 1, 10, .ysMyung, Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                                AddSpanSet(sprObj.ActiveSheet, RcDisp, 26, 1, 3, CStr(.Ilto), Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Right, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                                AddSpanSet(sprObj.ActiveSheet, RcDisp, 29, 1, 2, CStr(.Haesu), Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Right, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                                AddSpanSet(sprObj.ActiveSheet, RcDisp, 31, 1, 2, CStr(.Chongto), Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Right, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                                AddSpanSet(sprObj.ActiveSheet, RcDisp, 33, 1, 3, .yongbupName, Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                                AddSpanSet(sprObj.ActiveSheet, RcDisp, 36, 1, 3, vbFormat(.acDate, "0000-00-00 00:00:00"), Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                                AddSpanSet(sprObj.ActiveSheet, RcDisp, 39, 1, 3, vbFormat(.opDate, "0000-00-00 00:00:00"), Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                                ' Two elapsed-time pairs are shown: the op pair at columns 42–43
                                ' and the re pair at 47–48. Each is written only when one of its
                                ' parts is positive.
                                If .opMin > 0 Or .opSec > 0 Then
                                    AddSpanSet(sprObj.ActiveSheet, RcDisp, 42, 1, 2, vbFormat(CStr(.opMin), "#,##0") & ":" & vbFormat(CStr(.opSec), "00"), Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                                End If
                                AddSpanSet(sprObj.ActiveSheet, RcDisp, 44, 1, 3, vbFormat(.reDate, "0000-00-00 00:00:00"), Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                                If .reMin > 0 Or .reSec > 0 Then
                                    AddSpanSet(sprObj.ActiveSheet, RcDisp, 47, 1, 2, vbFormat(CStr(.reMin), "#,##0") & ":" & vbFormat(CStr(.reSec), "00"), Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
                                End If

                                Dim RcBn As Integer
                                ' Borders fall on the checkbox column 12 and the ends of spans
                                ' 13–15, 16–25, 26–28, 29–30, 31–32, 33–35, 36–38, 39–41, 42–43
                                ' and 44–46.
                                For i = 0 To 10
                                    Select Case i
                                        Case 0 : RcBn = 12
                                        Case 1 : RcBn = 15
                                        Case 2 : RcBn = 25
                                        Case 3 : RcBn = 28
                                        Case 4 : RcBn = 30
                                        Case 5 : RcBn = 32
                                        Case 6 : RcBn = 35
                                        Case 7 : RcBn = 38
                                        Case 8 : RcBn = 41
                                        Case 9 : RcBn = 43
                                        Case 10 : RcBn = 46
                                    End Select
                                    BorderSet(sprObj.ActiveSheet, RcDisp, RcBn, RcDisp, RcBn, Nothing, False, False, True, False)
                                Next

                        End Select

                        '라인
                        BorderSet(sprObj.ActiveSheet, RcDisp, 1, RcDisp, 48, Nothing, True, False, True, True)
                        ' After the outline over columns 1–48, inner lines at 4, 7, 9 and 11 close
                        ' the date span and the three fixed spans. These lines are shared by every
                        ' Gubun value.
                        Dim RcLine As Integer
                        For i = 0 To 3
                            Select Case i
                                Case 0 : RcLine = 4
                                Case 1 : RcLine = 7
                                Case 2 : RcLine = 9
                                Case 3 : RcLine = 11
                            End Select
                            BorderSet(sprObj.ActiveSheet, RcDisp, RcLine, RcDisp, RcLine, Nothing, False, False, True, False)
                        Next
                    End With
                Next
            End If
        End With
        '---------------------------------------
        If Not sprObj Is Nothing Then
            ' Layout is resumed only while the control still exists, so a disposed spread is not
            ' touched again.
            If Not sprObj.IsDisposed Then
                sprObj.ResumeLayout()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns False without touching the sheet when ciList is Nothing or empty. Otherwise it
    ''' redraws the header, which resets the sheet to six rows, and appends content for each entry.
    ''' It returns True once the loop ends, even if no entry had breport rows. If the control is
    ''' disposed mid-loop, it returns False and the sheet stays partly filled.
    ''' </summary>
    Friend Function breportFormDisplay(ByVal sprObj As FpSpread, ByVal elR As emrListRecord) As Boolean
        '----------------------------------------------------------------------------------------------------
        '기능     : 방사선과 판독 결과
        '인수     : sprObj As FpSpread
        '           elR As emrListRecord
        '----------------------------------------------------------------------------------------------------
        '---------------------------------------------
        Dim ciR As ChartInfo
        '---------------------------------------------
        If elR.ciList Is Nothing OrElse elR.ciList.Count = 0 Then Return False

        '헤드------------------------------------------------------------------
        breportHeaderDisplay(sprObj)

        '내용------------------------------------------------------------------
        For Each ciR In elR.ciList
            '---------------------------------------------
            Dim breptRd(0) As emrBreportRecord
            '---------------------------------------------
            If sprObj Is Nothing OrElse sprObj.IsDisposed Then Return False
            ' Val turns the Ymd digits into a number, and Format places them in the mask. For
            ' example, "12345678" becomes "(1234년 56월 78일)", and a non-numeric Ymd gives 0, shown
            ' as "(0000년 00월 00일)".
            lblProgress_Read(Format(Val(ciR.Ymd), "(0000년 00월 00일)"))
            '---------------------------------------------
            If breportRead(ciR.Auto, ciR.Chart, ciR.Ymd, ciR.Weibgu, breptRd) Then
                ' breptRd is declared anew on each pass, so only this entry's rows reach
                ' breportFormDisplay_sub. The call happens only when breportRead found at least
                ' one row.
                breportFormDisplay_sub(sprObj, breptRd)
            End If
        Next
        '---------------------------------------------
        Return True

    End Function

    ''' <summary>
    ''' Selects breport rows that match all four keys and excludes rows flagged bre_dc = '1'. It
    ''' fills obR from index 1 upward. When nothing matches, it returns False and leaves obR as the
    ''' caller passed it.
    ''' </summary>
    Private Function breportRead(ByVal Auto As Integer, ByVal Chart As String, ByVal Ymd As String, ByVal Weibgu As String, ByRef obR() As emrBreportRecord) As Boolean
        '----------------------------------------------------------------------------------------------------
        '기능     : 방사선과 판독결과 READ
        '인수     : Auto As Integer
        '           Chart As String
        '           Ymd As String
        '           Weibgu As String
        '           obR() As emrBreportRecord
        '----------------------------------------------------------------------------------------------------
        '--------------------------------------------
        Dim Rs As DataTable = Nothing
        Dim SQL As String
        '--------------------------------------------
        SQL = " SELECT * FROM breport "
        ' Auto is embedded as a quoted literal. Each string key is joined with "" so that Nothing
        ' concatenates as text, and is then passed through MySqlHelper.EscapeString.
        SQL = SQL & vbLf & " WHERE bre_auto = '" & Auto & "' "
        SQL = SQL & vbLf & " AND bre_chart = '" & MySqlHelper.EscapeString(Chart & "") & "' "
        SQL = SQL & vbLf & " AND bre_ymd = '" & MySqlHelper.EscapeString(Ymd & "") & "' "
        SQL = SQL & vbLf & " AND bre_weibgu = '" & MySqlHelper.EscapeString(Weibgu & "") & "' "
        ' Under SQL comparison rules, a row whose bre_dc is NULL fails this test as well, so it is
        ' also excluded.
        SQL = SQL & vbLf & " AND bre_dc <> '1' "

        ' The query runs on the shared DbConnection with WSREC.DBDir, both taken from module
        ' state.
        Rs = My_SELECT(DbConnection, SQL, WSREC.DBDir)
        '--------------------------------------------
        If Rs.Rows.Count = 0 Then
            ' The table is disposed on this early-return path as well as on the normal one.
            Rs.Dispose()
            Rs = Nothing
            Return False
        End If
        '--------------------------------------------
        Dim i As Integer
        i = 0
        ' ReDim Preserve grows obR by one for each row. For example, three rows give UBound 1,
        ' then 2, then 3, and element 0 keeps whatever the caller put there.
        For Each row As DataRow In Rs.Rows
            '--------------------------------------------
            i = i + 1
            Dim bre_auto As Double = CDbl(row("bre_auto"))
            ReDim Preserve obR(i)
            obR(i) = New emrBreportRecord()
            With obR(i)
                ' Joining each column with "" turns a DBNull value into an empty string before
                ' Trim, so null columns become empty fields.
                .Ymd = Trim(row("bre_ymd") & "")
                .Weibgu = Trim(row("bre_weibgu") & "")
                ' WeibName defaults to the first label; only a trimmed Weibgu of "2" selects the
                ' second, and any other code gets the first.
                .WeibName = "입원"
                If Trim(.Weibgu) = "2" Then .WeibName = "외래"
                .BalhangYmd = Trim(row("bre_balhangymd") & "")
                .ysCode = Trim(row("bre_yscode") & "")
                .ysName = Trim(row("bre_myung") & "")
                .Num = Trim(row("bre_num") & "")
                .Result = Trim(row("bre_result") & "")
                .Jinchal = Trim(row("bre_jinchal") & "")
                .docName = Trim(row("bre_docname") & "")
            End With
        Next
        '-----------------------------------------------------------------
        Rs.Dispose()
        ' Rows are returned in the order the query delivers them; no ORDER BY is applied.
        Rs = Nothing
        Return True

        '-----------------------------------------------------------------
    End Function

    ''' <summary>
    ''' Rebuilds the sheet's head. Setting RowCount to 6 drops any rows past index 5, so earlier
    ''' content is discarded and content functions append from row 6.
    ''' </summary>
    Private Sub breportHeaderDisplay(ByVal sprObj As FpSpread)
        '-----------------------------------------------------------------
        Dim sFnt As Font
        Dim ix As Integer

        '-----------------------------------------------------------------
        sprObj.SuspendLayout()

        ' This 9-point font is passed to most caption cells; the code and doctor captions pass
        ' Nothing instead.
        sFnt = New Font("돋움", 9)
        '-----------------------------------------------------------------
        With sprObj.ActiveSheet
            .RowCount = 6
            ' Freezing all six rows keeps the title, patient line and captions in view while the
            ' content scrolls.
            .FrozenRowCount = 6

            ' Grid lines are turned off so only the lines drawn by BorderSet appear. Print margins
            ' are set to zero and the page is landscape.
            .HorizontalGridLine = New GridLine(GridLineType.None)
            .VerticalGridLine = New GridLine(GridLineType.None)
            .PrintInfo.Margin.Left = 0
            .PrintInfo.Margin.Right = 0
            .PrintInfo.Margin.Top = 0
            .PrintInfo.Margin.Bottom = 0
            .PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape


            ' The title spans rows 0–1 over columns 0–49, the full width; rows 2 and 4 stay empty
            ' as spacers.
            AddSpanSet(sprObj.ActiveSheet, 0, 0, 2, 50, " 【 판 독 결 과 출 력 】 ", New Font("돋움", 16, FontStyle.Bold Or FontStyle.Underline), FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)

            AddSpanSet(sprObj.ActiveSheet, 3, 1, 1, 5, "차트번호 :", Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            ' Patient values come from the shared PatientRecord as it stands when this runs. Sex
            ' and Age are joined with "/".
            AddSpanSet(sprObj.ActiveSheet, 3, 6, 1, 6, PatientRecord.Chart, Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 3, 12, 1, 5, "수진자명 :", Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 3, 17, 1, 7, PatientRecord.CSuname, Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 3, 24, 1, 5, "성/나이 :", Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 3, 29, 1, 8, PatientRecord.Sex + "/" + PatientRecord.Age, Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 3, 37, 1, 5, "생년월일 :", Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 3, 42, 1, 7, vbFormat(PatientRecord.birthDay, "0000년 00월 00일"), Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)

            ' Caption spans cover 1–5, 6–7, 8–12, 13–16, 17–24, 25–29, 30–44 and 45–48, the same
            ' 48-column width used by the content rows.
            AddSpanSet(sprObj.ActiveSheet, 5, 1, 1, 5, "처방일자", sFnt, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 5, 6, 1, 2, "외/입", sFnt, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 5, 8, 1, 5, "판독일자", sFnt, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 5, 13, 1, 4, "코 드", Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 5, 17, 1, 8, "약수가명칭", sFnt, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 5, 25, 1, 5, "판독번호", sFnt, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 5, 30, 1, 15, "판독결과", sFnt, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 5, 45, 1, 4, "판독의사", Nothing, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center)
            ' The whole caption row is outlined first. The loop below then adds inner lines at 5,
            ' 7, 12, 16, 24, 29 and 44, the end of each span except the last, whose edge at 48
            ' comes from the outline.
            BorderSet(sprObj.ActiveSheet, 5, 1, 5, 48, Nothing, True, True, True, True)
            Dim RcBn As Integer
            For ix = 0 To 6
                Select Case ix
                    Case 0 : RcBn = 5
                    Case 1 : RcBn = 7
                    Case 2 : RcBn = 12
                    Case 3 : RcBn = 16
                    Case 4 : RcBn = 24
                    Case 5 : RcBn = 29
                    Case 6 : RcBn = 44
                End Select
                BorderSet(sprObj.ActiveSheet, 5, RcBn, 5, RcBn, Nothing, False, False, True, False)
            Next
        End With
        '-----------------------------------------------------------------
        If Not sprObj Is Nothing Then
            ' As in the content function, layout is resumed only while the control still exists.
            If Not sprObj.IsDisposed Then
                sprObj.ResumeLayout()
            End If
        End If
        '-----------------------------------------------------------------
    End Sub

End Class
