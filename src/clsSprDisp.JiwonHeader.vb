' Builds the fixed header block of a landscape printout on a Spread sheet and checks lab values
' against reference ranges. jiwonFormHeaderDisplay resets the active sheet to eight frozen rows
' and draws a title, two lines of patient data from PatientRecord, and a two-row column header
' whose columns depend on the Gubun code, then draws the borders. abnormalCheck reads the
' reference row for a code and subcode from table kgs, picks the child, female or male bounds, and
' marks an out-of-range value with an arrow. Both rely on the shared PatientRecord, WonbonMark,
' DbConnection and WSREC state and on the AddSpanSet and BorderSet helpers.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports pelnodexModCommon.modCommon
Imports pelnodexModels.modCommon
Imports pelnodexModels.pelnodexEnum.Structure
Imports pelnodexModComSpread.modComSpread
Imports garviLin.modEMRStructure
Imports garviLin.modEMRManagement
Imports System.ComponentModel

Partial Public Class clsSprDisp
 
    ''' <summary>
    ''' Returns "1" when Values falls outside the reference range and "0" otherwise, and appends an
    ''' arrow to the caller's Values through ByRef. Example: low "3.5", high "5.0" and value "6.1"
    ''' turn Values into "6.1(↑)" and return "1". A value equal to either bound counts as normal,
    ''' because both tests are strict.
    ''' </summary>
    Private Function abnormalCheck(ByVal ysCode As String, ByVal subCode As String, ByRef Values As String, ByVal Sex As String, ByVal Age As String) As String
        Dim myDataTable As DataTable = Nothing
        Dim myDataRow() As DataRow
        Dim strSQL As String = ""
        Dim Hval As String, Lval As String

        strSQL = " SELECT * FROM kgs "
        strSQL = strSQL & vbLf & " WHERE gs_code = '" & Replace(Replace(ysCode, "\", "\\"), "'", "''") & "' "
        strSQL = strSQL & vbLf & " AND gs_subcode = '" & Replace(Replace(subCode, "\", "\\"), "'", "''") & "' "
        ' Only the first returned row is used later, so any extra rows for the same code and
        ' subcode are ignored.
        myDataTable = My_SELECT(DbConnection, strSQL, WSREC.DBDir)

        ' With no reference row the value is left untouched and reported as normal.
        If myDataTable.Rows.Count = 0 Then
            myDataTable.Dispose()
            myDataTable = Nothing

            abnormalCheck = "0"
            Exit Function
        End If

        myDataRow = myDataTable.Select
        ' Val turns a blank or non-numeric age into 0, so such patients get the child bounds, as
        ' does any age below 8.
        If Val(Age) < 8 Then
            Hval = Trim(myDataRow(0)("gs_childhigh") & "")
            Lval = Trim(myDataRow(0)("gs_childlow") & "")
        Else
            ' UCase makes "f" and "F" both select the female bounds, and any other sex value falls
            ' through to the male bounds.
            If UCase(Sex) = "F" Then
                Hval = Trim(myDataRow(0)("gs_femalehigh") & "")
                Lval = Trim(myDataRow(0)("gs_femalelow") & "")
            Else
                Hval = Trim(myDataRow(0)("gs_malehigh") & "")
                Lval = Trim(myDataRow(0)("gs_malelow") & "")
            End If
        End If
        myDataTable.Dispose()
        myDataTable = Nothing

        '대비값 중 하나가 문자이면
        If IsNumeric(Hval) = False Or IsNumeric(Lval) = False Then
            ' A blank or text bound cannot be compared, so the result is "0" and Values gets no
            ' arrow.
            abnormalCheck = "0"
        Else
            ' The low bound is tested first, so a value under the low bound always gets "(↓)" even
            ' if the high bound is also crossed.
            If Val(Lval) > Val(Values) Then
                Values = Values & "(↓)"
                abnormalCheck = "1"
            ElseIf Val(Hval) < Val(Values) Then
                Values = Values & "(↑)"
                abnormalCheck = "1"
            Else
                abnormalCheck = "0"
            End If
        End If

    End Function


    '--------------------------------------------------------------------------
    '   Program ID  : 2017050901
    '   Description : 출력물 윗부분 form head display용 함수
    '   수정 내역   : 추가 2017.05.15
    '--------------------------------------------------------------------------
    Private Sub jiwonFormHeaderDisplay(ByVal sprObj As FpSpread, ByVal Gubun As String, _
                                  ByVal Symd As String, ByVal Eymd As String)
        ' Layout stays suspended while the rows, columns and spans are rebuilt, and is resumed at
        ' the end only if the control still exists.
        sprObj.SuspendLayout()

        Dim Kubun As String = ""
        Dim HeadKubun As String = ""
        Dim fnt As Font
        Dim sprSheet As SheetView


        ' A Gubun outside these four codes leaves Kubun empty: the title is then built from an
        ' empty name, and only the common columns and the outer border are drawn.
        Select Case Gubun
            Case "01"
                Kubun = "약 국"
            Case "02"
                Kubun = "주 사 실"
            Case "03"
                Kubun = "검 사 결 과 기 록 지"
            Case "05"
                Kubun = "방 사 선 실"
        End Select
        ' Code "03" shows the name alone in brackets, while the other codes get the
        ' processing-record suffix.
        If Gubun = "03" Then
            HeadKubun = String.Format("【{0}】", Kubun)
        Else
            HeadKubun = String.Format("【{0} 처 리 기 록】", Kubun)
        End If
        ' This bold, underlined font is passed only to the title, and every other AddSpanSet call
        ' passes Nothing for the font.
        fnt = New Font("돋움", 16, FontStyle.Bold Or FontStyle.Underline)
        sprSheet = sprObj.ActiveSheet
        With sprSheet
            ' Setting RowCount to 8 drops any rows from an earlier layout, and freezing all eight
            ' keeps the header in view while scrolling.
            .RowCount = 8
            .FrozenRowCount = 8

            .HorizontalGridLine = New FarPoint.Win.Spread.GridLine(GridLineType.None)
            .VerticalGridLine = New FarPoint.Win.Spread.GridLine(GridLineType.None)

            ' Zero margins and landscape orientation let the 48 data columns fit across the
            ' printed page.
            .PrintInfo.Margin.Left = 0
            .PrintInfo.Margin.Right = 0
            .PrintInfo.Margin.Top = 0
            .PrintInfo.Margin.Bottom = 0
            .PrintInfo.Orientation = PrintOrientation.Landscape

            ' Every column from 1 to 48 starts at width 35, and the later width calls override
            ' chosen ranges, so those calls must stay after this loop.
            For ii As Integer = 1 To 48
                .Columns(ii).Width = 35
            Next
            '2014-09-25
            If WonbonMark = True Then
                ' With the mark shown, the title spans 45 columns from 0 to 44, leaving columns 45
                ' to 48 free for the mark in the top row. Without it, the title spans 50 columns.
                AddSpanSet(sprSheet, 0, 0, 2, 45, HeadKubun, fnt, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                Call AddWonbonMark(sprSheet, 0, 45, 1, 48, CellHorizontalAlignment.Right)
            Else
                AddSpanSet(sprSheet, 0, 0, 2, 50, HeadKubun, fnt, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            End If

            ' These narrower widths apply to the date, room, subject, visit-type and C columns
            ' shared by every layout.
            .Columns(1, 4).Width = 22
            .Columns(10, 11).Width = 22
            .Columns(12).Width = 25
            '1줄
            AddSpanSet(sprSheet, 3, 1, 1, 5, "차트번호 :", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' The patient lines follow the same scheme throughout: a label spanning 5 columns,
            ' then its value in the next span. For example, the label at column 1 spans 5 columns,
            ' so the chart number starts at column 6.
            AddSpanSet(sprSheet, 3, 6, 1, 6, PatientRecord.Chart, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprSheet, 3, 12, 1, 5, "수진자명 :", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprSheet, 3, 17, 1, 7, PatientRecord.CSuname, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprSheet, 3, 24, 1, 5, "성/나이 :", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprSheet, 3, 29, 1, 8, PatientRecord.Sex & "/" & PatientRecord.Age, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprSheet, 3, 37, 1, 5, "생년월일 :", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprSheet, 3, 42, 1, 7, vbFormat(PatientRecord.birthDay, "0000년 00월 00일"), Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            '2줄
            AddSpanSet(sprSheet, 4, 1, 1, 5, "출력일자 :", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' The print date comes from the current clock, not from the record period passed in as
            ' Symd and Eymd.
            AddSpanSet(sprSheet, 4, 6, 1, 6, vbFormat(Now, "yyyy-MM-dd"), Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(sprSheet, 4, 12, 1, 5, "기록기간 :", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' The record period joins the formatted start and end dates with "~" in a single
            ' 12-column span.
            AddSpanSet(sprSheet, 4, 17, 1, 12, vbFormat(Symd, "0000년 00월 00일") & "~" & vbFormat(Eymd, "0000년 00월 00일"), Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            '표 HEAD
            '1줄
            AddSpanSet(sprSheet, 6, 1, 2, 4, "작성일자", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' Header spans occupy rows 6 and 7. A span with a row count of 2 fills both rows,
            ' while the one-row pairs elsewhere split a two-word label across the rows.
            AddSpanSet(sprSheet, 6, 5, 2, 3, "진료실", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprSheet, 6, 8, 2, 2, "과목", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprSheet, 6, 10, 2, 2, "외/입", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprSheet, 6, 12, 2, 1, "C", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

            ' Each branch lays out columns 13 through 48 so that its last span ends at column 48,
            ' which matches the outer border drawn after the Select.
            Select Case Gubun
                Case "01", "02"
                    '1줄
                    .Columns(13, 16).Width = 22
                    ' The dose, count, total and flag columns are narrowed to 17 so the wide name
                    ' span from column 17 fits on the page.
                    .Columns(32, 34).Width = 17
                    .Columns(35, 36).Width = 17
                    .Columns(37, 38).Width = 17
                    .Columns(39, 40).Width = 17
                    AddSpanSet(sprSheet, 6, 13, 2, 4, "코드", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    AddSpanSet(sprSheet, 6, 17, 2, 15, "명칭", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    AddSpanSet(sprSheet, 6, 32, 2, 3, "일투", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    AddSpanSet(sprSheet, 6, 35, 2, 2, "횟수", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    AddSpanSet(sprSheet, 6, 37, 2, 2, "총투", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    AddSpanSet(sprSheet, 6, 39, 2, 2, "향정", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    AddSpanSet(sprSheet, 6, 41, 2, 8, "용법", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

                    ' arrX lists the last column of each header span. For example, the code span
                    ' starts at 13 with width 4 and ends at 16, and the name span runs from 17
                    ' across 15 columns to 31. BorderSet is called with only the third flag set to
                    ' draw a divider at each of these columns.
                    Dim arrX() As Integer = {4, 7, 9, 11, 12, 16, 31, 34, 36, 38, 40}
                    For ii As Integer = 0 To arrX.Length - 1
                        BorderSet(sprSheet, 6, arrX(ii), 7, arrX(ii), Nothing, False, False, True, False)
                    Next
                Case "03"
                    '1줄
                    AddSpanSet(sprSheet, 6, 13, 2, 3, "코드", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    ' Here the sub-code label is stacked as two one-row spans in columns 16 and
                    ' 17, unlike the single two-row spans around it.
                    AddSpanSet(sprSheet, 6, 16, 1, 2, "서브", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    AddSpanSet(sprSheet, 7, 16, 1, 2, "코드", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    AddSpanSet(sprSheet, 6, 18, 2, 9, "명칭", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    AddSpanSet(sprSheet, 6, 27, 2, 6, "결과치", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    AddSpanSet(sprSheet, 6, 33, 2, 6, "정상범위", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    AddSpanSet(sprSheet, 6, 39, 2, 2, "위탁", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    '2013-07-22
                    .Columns(39, 40).Width = 20
                    AddSpanSet(sprSheet, 6, 41, 2, 3, "채혈시간", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    ' The collection-time and completion-time spans are each widened to 46 per
                    ' column to hold full timestamps.
                    .Columns(41, 43).Width = 46
                    AddSpanSet(sprSheet, 6, 44, 2, 3, "검사완료시간", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    .Columns(44, 46).Width = 46
                    AddSpanSet(sprSheet, 6, 47, 1, 2, "소요", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    AddSpanSet(sprSheet, 7, 47, 1, 2, "시간", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

                    ' The divider columns again mark each span's end, for example 26 for the name
                    ' span that starts at 18 with width 9.
                    Dim arrX() As Integer = {4, 7, 9, 11, 12, 15, 17, 26, 32, 38, 40, 43, 46}
                    For ii As Integer = 0 To arrX.Length - 1
                        BorderSet(sprSheet, 6, arrX(ii), 7, arrX(ii), Nothing, False, False, True, False)
                    Next
                Case "05"
                    '1줄
                    AddSpanSet(sprSheet, 6, 13, 2, 3, "코드", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    AddSpanSet(sprSheet, 6, 16, 2, 10, "명칭", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    AddSpanSet(sprSheet, 6, 26, 2, 3, "일투", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    AddSpanSet(sprSheet, 6, 29, 2, 2, "횟수", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    AddSpanSet(sprSheet, 6, 31, 2, 2, "총투", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    AddSpanSet(sprSheet, 6, 33, 2, 3, "용법", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    AddSpanSet(sprSheet, 6, 36, 2, 3, "접수시간", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    ' The reception, capture and reading time spans each get three columns of
                    ' width 40 for timestamps.
                    .Columns(36).Width = 40
                    .Columns(37).Width = 40
                    .Columns(38).Width = 40
                    AddSpanSet(sprSheet, 6, 39, 2, 3, "촬영시간", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    .Columns(39).Width = 40
                    .Columns(40).Width = 40
                    .Columns(41).Width = 40
                    AddSpanSet(sprSheet, 6, 42, 1, 2, "소요", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    AddSpanSet(sprSheet, 7, 42, 1, 2, "시간", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

                    AddSpanSet(sprSheet, 6, 44, 2, 3, "판독시간", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    .Columns(44).Width = 40
                    .Columns(45).Width = 40
                    .Columns(46).Width = 40
                    AddSpanSet(sprSheet, 6, 47, 1, 2, "소요", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    AddSpanSet(sprSheet, 7, 47, 1, 2, "시간", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

                    ' This list includes 41 and 43 as the ends of the capture-time span and the
                    ' first elapsed-time span, which sit between the time spans.
                    Dim arrX() As Integer = {4, 7, 9, 11, 12, 15, 25, 28, 30, 32, 35, 38, 41, 43, 46}
                    For ii As Integer = 0 To arrX.Length - 1
                        BorderSet(sprSheet, 6, arrX(ii), 7, arrX(ii), Nothing, False, False, True, False)
                    Next
            End Select

            ' The border is drawn around the whole header block, rows 6 to 7 and columns 1 to 48,
            ' after the per-column dividers.
            BorderSet(sprSheet, 6, 1, 7, 48, Nothing, True, True, True, True)
        End With
        ' The dispose check prevents ResumeLayout from being called on a control that was torn
        ' down while the layout was built.
        If Not sprObj Is Nothing Then
            If Not sprObj.IsDisposed Then sprObj.ResumeLayout()
        End If
    End Sub
End Class
