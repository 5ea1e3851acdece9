' Builds a printable FarPoint Spread record of one patient's treatments, laid out on a 48-column
' grid in landscape with no margins. hjiwonFormHeaderDisplay resets the sheet to eight frozen rows
' holding the title, the patient details read from PatientRecord, the record period and the
' two-row column headings. hjiwonFormDisplay_sub then appends one row per record, filling the same
' column spans that the header drew for the same Gubun. The header has to run first, because
' setting its row count clears earlier rows, and the body adds rows after whatever is already on
' the sheet. Gubun "01" and "03" each have their own heading and data columns, while "02" gets a
' title and only the shared columns.
Option Strict Off
Option Explicit On

Imports pelnodexCalculateStructure
Imports pelnodexVarSetup
Imports MySql.Data.MySqlClient

Imports pelnodexModels
Imports pelnodexModCommon
Imports pelnodexControls
Imports pelnodexModComSpread
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType
Imports pelnodexChPrint
Imports FarPoint.Win.Spread
Imports ConvenientLib
Imports pelnodexRefInterface
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraPrinting.Native
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Imports exists = System.IO.File

Partial Public Class clsSprDisp

    ''' <summary>
    ''' Any Gubun other than "01", "02" or "03" leaves sTitle empty, so the title shows only the
    ''' brackets and the trailing words, and only the shared headings in columns 1–12 are drawn.
    ''' </summary>
    Private Sub hjiwonFormHeaderDisplay(sprObj As FarPoint.Win.Spread.FpSpread, ByVal Gubun As String, Symd As String, Eymd As String)
        ' Layout is suspended so the many span and border calls below are applied together when
        ' ResumeLayout runs at the end.
        Call sprObj.SuspendLayout()

        Dim sTitle As String = ""

        With sprObj.ActiveSheet


            ' Setting RowCount to 8 drops any rows left from an earlier display, so body rows
            ' appended afterwards start at row 8; freezing all eight keeps the header visible
            ' while the body scrolls.
            .RowCount = 8
            .FrozenRowCount = 8
            ' Grid lines are turned off, so the only lines on the sheet are the ones drawn by the
            ' BorderSet calls.
            .HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
            .VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
            .PrintInfo.Margin.Left = 0
            .PrintInfo.Margin.Right = 0
            .PrintInfo.Margin.Top = 0
            .PrintInfo.Margin.Bottom = 0
            .PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape

            ' Only columns 1–48 get the fixed width; column 0 keeps its current width and is used
            ' only by the title span, which runs across 50 columns from column 0.
            For ix As Integer = 1 To 48
                .Columns(ix).Width = 35
            Next

            Select Case Gubun
                Case "01"
                    sTitle = "탕 제 실"
                Case "02"
                    sTitle = "한 방 물 리 치 료 실"
                Case "03"
                    sTitle = "한 방 검 사 실"
            End Select

            ' The title covers rows 0–1 and is centred across the full width above the grid.
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 0, 0, 2, 50, "【" + sTitle + " 처 리 기 록】",
                                         New Font("돋움", 16, FontStyle.Bold Or FontStyle.Underline),
                                         CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

            '차트번호, 수진자명 등 정보
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 3, 1, 1, 5, "차트번호 :", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' Patient values come from the shared PatientRecord rather than from parameters, so
            ' that record must already be loaded for the patient being printed.
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 3, 6, 1, 6, PatientRecord.Chart, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 3, 12, 1, 5, "수진자명 :", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 3, 17, 1, 7, PatientRecord.CSuname, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 3, 24, 1, 5, "성/나이 :", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 3, 29, 1, 8, PatientRecord.Sex + "/" + PatientRecord.Age, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 3, 37, 1, 5, "생년월일 :", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' The birth date and both period bounds are digit strings passed through a digit mask,
            ' so each one needs to be an eight-digit year-month-day value for the groups to land
            ' in the right places.
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 3, 42, 1, 7, vbFormat(PatientRecord.birthDay, "0000년 00월 00일"), Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 1, 1, 5, "출력일자 :", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' The print date is taken from the clock when the header is built, not from Symd or
            ' Eymd.
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 6, 1, 6, vbFormat(Date.Now, "yyyy-MM-dd"), Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 12, 1, 5, "기록기간 :", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 4, 17, 1, 12, vbFormat(Symd, "0000년 00월 00일") & "~" & vbFormat(Eymd, "0000년 00월 00일"), Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            ' Each heading spans rows 6–7. The shared columns are the date in 1–4, room in 5–7,
            ' subject in 8–9, outpatient/inpatient in 10–11 and the check box in 12;
            ' hjiwonFormDisplay_sub writes into these same spans.
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 1, 2, 4, "작성일자", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 5, 2, 3, "진료실", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 8, 2, 2, "과목", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 10, 2, 2, "외/입", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 12, 2, 1, "C", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

            Select Case Gubun
                Case "01"
                    Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 13, 2, 4, "코드", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 17, 2, 15, "명칭", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 32, 2, 3, "일투", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 35, 2, 2, "횟수", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 37, 2, 2, "총투", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 39, 2, 10, "용법", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    ' Each index is the last column of a heading span (13–16 ends at 16, 17–31 at
                    ' 31 and so on), so a separator is drawn at the end of every heading across
                    ' both header rows.
                    For Each vi In {4, 7, 9, 11, 12, 16, 31, 34, 36, 38}
                        Call modComSpread.BorderSet(sprObj.ActiveSheet, 6, vi, 7, vi, Nothing, , , True, )
                    Next
                ' Gubun "02" adds no headings past column 12, which matches the body, where "02"
                ' fills only the shared columns.
                Case "02"
                Case "03"
                    Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 13, 2, 3, "코드", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    ' The two-word headings "서브 코드" here and "소요 시간" below are split over rows 6
                    ' and 7 as two single-row spans instead of one two-row span.
                    Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 16, 1, 2, "서브", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 16, 1, 2, "코드", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 18, 2, 9, "명칭", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 27, 2, 6, "결과치", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 33, 2, 6, "정상범위", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 39, 2, 2, "위탁", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    ' Columns 39–40 are made narrower for the short 위탁 value, and 41–46 wider so
                    ' the full "0000-00-00 00:00:00" timestamps fit in three columns.
                    .Columns(39, 40).Width = 20
                    Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 41, 2, 3, "접수시간", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    .Columns(41, 43).Width = 46
                    Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 44, 2, 3, "보고시간", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    .Columns(44, 46).Width = 46
                    Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 6, 47, 1, 2, "소요", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    Call modComSpread.AddSpanSet(sprObj.ActiveSheet, 7, 47, 1, 2, "시간", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    For Each vi In {4, 7, 9, 11, 12, 15, 17, 26, 32, 38, 40, 43, 46}
                        Call modComSpread.BorderSet(sprObj.ActiveSheet, 6, vi, 7, vi, Nothing, , , True, )
                    Next
            End Select

            ' An outer box around rows 6–7 and columns 1–48 closes the heading block; column 48
            ' needs no separator of its own because this box covers its edge.
            Call modComSpread.BorderSet(sprObj.ActiveSheet, 6, 1, 7, 48, Nothing, True, True, True, True)
        End With
        ' ResumeLayout runs only when the control still exists and has not been disposed.
        If sprObj IsNot Nothing AndAlso Not sprObj.IsDisposed Then
            Call sprObj.ResumeLayout()
        End If
    End Sub

    ''' <summary>
    ''' Appends one sheet row per record, starting at index 1 of oejclR, so element 0 is never
    ''' printed. The Gubun passed here must match the one given to the header so that the values
    ''' fall under the right headings.
    ''' </summary>
    Private Sub hjiwonFormDisplay_sub(sprObj As FarPoint.Win.Spread.FpSpread, ByVal Gubun As String, oejclR() As emrJiwonCodeListRecord, Optional tHanbang As Boolean = False)

        Dim MyRow As Integer
        Dim JRow As Integer

        With sprObj.ActiveSheet

            Dim yYmd As String = ""
            Dim ysCode As String = ""
            Dim ysMyung As String = ""

            ' When the array holds only element 0, UBound is 0 and no rows are added.
            If UBound(oejclR) > 0 Then

                For JRow = 1 To UBound(oejclR)
                    ' The sheet grows by one row per record and MyRow is the new last row; after
                    ' the header this first row is 8.
                    .RowCount += 1
                    MyRow = .RowCount - 1

                    ' The date is written only on the first row of each run of equal trimmed
                    ' dates. For example, three records on one date print it once, and the next
                    ' two rows leave columns 1–4 blank.
                    If yYmd <> Trim(oejclR(JRow).Date) Then
                        Call modComSpread.AddSpanSet(sprObj.ActiveSheet, MyRow, 1, 1, 4, vbFormat(oejclR(JRow).Date, "0000-00-00"), Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                        yYmd = Trim(oejclR(JRow).Date)
                        ysCode = ""
                        ysMyung = ""
                    End If

                    '진료실
                    Call modComSpread.AddSpanSet(sprObj.ActiveSheet, MyRow, 5, 1, 3, oejclR(JRow).JinchalName, Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    '과목
                    Call modComSpread.AddSpanSet(sprObj.ActiveSheet, MyRow, 8, 1, 2, oejclR(JRow).KwamokName, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
                    '외/입
                    Call modComSpread.AddSpanSet(sprObj.ActiveSheet, MyRow, 10, 1, 2, oejclR(JRow).WeibName, Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    '차트
                    Call modComSpread.CheckBoxSet(sprObj.ActiveSheet, MyRow, 12, 1, 1, "", Nothing, IIf(oejclR(JRow).CheckFlag = "1", True, False), CellHorizontalAlignment.Center, CellVerticalAlignment.Center, "L")

                    ' Gubun "02" has no case here, so its rows carry only the shared columns and
                    ' borders.
                    Select Case Gubun
                        Case "01"
                            ' The code and the name are blanked separately when they repeat the
                            ' row above. Both are reset when the date changes, so the same code
                            ' on the next day is shown again.
                            If ysCode <> oejclR(JRow).ysCode Then
                                Call modComSpread.AddSpanSet(sprObj.ActiveSheet, MyRow, 13, 1, 4, oejclR(JRow).ysCode, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
                                ysCode = oejclR(JRow).ysCode
                            End If
                            If ysMyung <> oejclR(JRow).ysMyung Then
                                Call modComSpread.AddSpanSet(sprObj.ActiveSheet, MyRow, 17, 1, 15, oejclR(JRow).ysMyung, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
                                ysMyung = oejclR(JRow).ysMyung
                            End If
                            ' Daily dose, count and total are right-aligned in the spans that
                            ' match the 일투, 횟수 and 총투 headings.
                            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, MyRow, 32, 1, 3, oejclR(JRow).Ilto, Nothing, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
                            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, MyRow, 35, 1, 2, oejclR(JRow).Haesu, Nothing, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
                            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, MyRow, 37, 1, 2, oejclR(JRow).Chongto, Nothing, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)

                            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, MyRow, 39, 1, 10, oejclR(JRow).yongbupName, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

                            ' These separators repeat the heading separators for "01", except 4,
                            ' 7, 9 and 11, which are drawn for every Gubun after the Select.
                            For Each vi In {12, 16, 31, 34, 36, 38}
                                Call modComSpread.BorderSet(sprObj.ActiveSheet, MyRow, vi, MyRow, vi, Nothing, , , True, )
                            Next
                        Case "03"

                            ' A new wrapping text cell type is assigned to the result and
                            ' normal-range cells of this row, so long text breaks across lines
                            ' instead of being cut off.
                            Dim dtO As TextCellType = New TextCellType()
                            dtO.Multiline = True
                            dtO.WordWrap = True
                            .Cells(MyRow, 27).CellType = dtO
                            .Cells(MyRow, 33).CellType = dtO

                            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, MyRow, 13, 1, 3, oejclR(JRow).ysCode, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
                            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, MyRow, 16, 1, 2, oejclR(JRow).subCode, Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, MyRow, 18, 1, 9, oejclR(JRow).subMyung, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
                            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, MyRow, 27, 1, 6, oejclR(JRow).Values, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
                            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, MyRow, 33, 1, 6, oejclR(JRow).Jungsang, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
                            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, MyRow, 39, 1, 2, oejclR(JRow).SutakName, Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, MyRow, 41, 1, 3, vbFormat(oejclR(JRow).acDate, "0000-00-00 00:00:00"), Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                            Call modComSpread.AddSpanSet(sprObj.ActiveSheet, MyRow, 44, 1, 3, vbFormat(oejclR(JRow).opDate, "0000-00-00 00:00:00"), Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                            ' The duration is shown only when minutes or seconds are positive. For
                            ' example, opMin 75 and opSec 5 give "75:05", and opMin 1234 gives
                            ' "1,234:" followed by the seconds, because of the thousands mask.
                            If oejclR(JRow).opMin > 0 Or oejclR(JRow).opSec > 0 Then
                                Call modComSpread.AddSpanSet(sprObj.ActiveSheet, MyRow, 47, 1, 2, vbFormat(oejclR(JRow).opMin, "#,##0") & ":" & vbFormat(oejclR(JRow).opSec, "00"), Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                            End If

                            ' Rows whose mCodeGubun is "M" are shaded from column 13 to 48,
                            ' leaving the shared columns 1–12 unshaded.
                            If oejclR(JRow).mCodeGubun = "M" Then
                                .Cells(MyRow, 13, MyRow, 48).BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
                            End If

                            ' The row height is measured after every value is written, so it
                            ' includes the wrapped result and range text; moving this line above
                            ' the AddSpanSet calls would size the row for empty cells.
                            .Rows(MyRow).Height = .GetPreferredRowHeight(MyRow)

                            For Each vi In {12, 15, 17, 26, 32, 38, 40, 43, 46}
                                Call modComSpread.BorderSet(sprObj.ActiveSheet, MyRow, vi, MyRow, vi, Nothing, , , True, )
                            Next

                    End Select

                    '테두리 설정
                    Call modComSpread.BorderSet(sprObj.ActiveSheet, MyRow, 1, MyRow, 48, Nothing, True, , True, True)
                    ' Separators after the date, room, subject and outpatient/inpatient spans are
                    ' drawn on every row whatever the Gubun, matching the shared headings.
                    For Each vi In {4, 7, 9, 11}
                        Call modComSpread.BorderSet(sprObj.ActiveSheet, MyRow, vi, MyRow, vi, Nothing, , , True, )
                    Next
                Next

            End If

        End With

    End Sub

End Class
