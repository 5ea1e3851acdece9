' Builds a fixed-form record sheet in a FarPoint spread for one patient chart and form kind.
' cfAddFormDisplay first checks that records exist in the date range and has TableToSpread lay out
' the grid. DataInputSpread then fills the columns for the end date and calls HistoryDisplay for
' the dated columns to the right of Lcol. NodataDelCol trims trailing empty column groups, and a
' rich-text patient header is written across rows 0 to 2. MM.TypeCode and MM.TypeSebucode decide
' how many columns one date occupies, and every helper must use the same widths.
Option Strict Off
Option Explicit On

Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread

Imports FarPoint.Win.Spread

Imports garviLin.modEMRStructure
Imports FarPoint.Win.Spread.CellType
Imports pelnodexModels

Imports ConvenientLib

Partial Public Class clsSprDisp

    ''' <summary>
    ''' Returns False when no record falls in sYmd..eYmd, when TableToSpread fails, or when the
    ''' latest-record patient lookup is empty, and True after the sheet and header are drawn. Dates
    ''' are compared as strings, so sYmd and eYmd must use the same 8-character yyyyMMdd form that
    ''' ff_ymd has.
    ''' </summary>
    Public Function cfAddFormDisplay(ByVal sprObj As FpSpread, ByVal Gubun As String, ByVal sYmd As String, ByVal eYmd As String, ByVal Chart As String) As Boolean
        Dim Sql As String
        Dim ReadDt As DataTable
        Dim FormName As String = ""
        Dim RowCnt As Integer = 0
        Dim SCol As Integer
        Dim LCol As Integer
        Dim SRow As Integer
        Dim LRow As Integer
        Dim RecordCnt As Integer
        ' Rows 0 to 2 hold the merged patient header, so the date title row is row 3. Every helper
        ' finds the title row, and the checkbox row right under it, from this value.
        Dim TitleRow As Integer = 3
        ' Today's date, not eYmd, drives both the age and the doctor lookup, so an old date range
        ' still shows the current age.
        Dim todayymd As String = Date.Now.ToString("yyyyMMdd")
        Dim injukinfo As New injukRecord
        Dim doctorName As String


        Dim mm As New MffModel
        ' GROUP BY ff_ymd gives one row per date, so RecordCnt is the number of distinct dates in
        ' the range that TableToSpread receives.
        Sql = String.Format(" SELECT ff_ymd, ff_sebugubun FROM fixedform WHERE ff_chart = '{0}' AND ff_gubun = '{1}' AND (ff_ymd >= '{2}' AND ff_ymd <= '{3}')
                 GROUP BY ff_ymd ORDER BY ff_ymd ", EscapeSqlText(Chart), EscapeSqlText(Gubun), EscapeSqlText(sYmd), EscapeSqlText(eYmd))
        ReadDt = My_SELECT(DbConnection, Sql, WSREC.DBDir)
        If ReadDt.Rows.Count = 0 Then
            Return False
        Else
            Dim temp As String = ReadDt.Rows(0)("ff_sebugubun")
            RecordCnt = ReadDt.Rows.Count
            ReadDt = Nothing
        End If

        ' FormName, the SCol/LCol/SRow/LRow bounds and mm are passed here before they are read by
        ' the calls below. A False result stops before any data is written.
        If TableToSpread(sprObj, Gubun, FormName, RecordCnt, eYmd, TitleRow, SCol, LCol, SRow, LRow, mm) = False Then Return False

        ' 2016-06-22
        ' mm 구조체에 spread 에 최초진단명/자료 출력된 정보를 담아서 결과 전달 
        ' 해당 정보는 입력란에서 값을 할당하거나 다른 기능에서 사용되는 서식의 값을 취득할때 사용
        DataInputSpread(sprObj, mm, Chart, eYmd, TitleRow, SCol, LCol, SRow, LRow)

        ' Trimming must run after DataInputSpread, because the title-row dates written by
        ' HistoryDisplay decide where the sheet ends. It must also run before the header span
        ' below, which is sized from ColumnCount.
        NodataDelCol(sprObj, TitleRow, mm, SCol)

        ' Takes the single newest record with ff_dc other than 1 for this chart and form, ignoring
        ' the date range. The subquery picks the latest bed entry dated on or before that record
        ' for the same admission date (bsh_ibymd = ff_ibymd).
        Sql = String.Format(" SELECT ff_ymd, ff_jinchal, ff_ibymd, wj_csuname, wj_sex, wj_birthday 
                 ,(SELECT bsh_bscode FROM bsh WHERE bsh_chart = ff_chart AND bsh_ibymd = ff_ibymd AND bsh_ymd <= ff_ymd ORDER BY bsh_ymd DESC LIMIT 1) bscode
                 FROM fixedform 
                 INNER JOIN wj 
                 ON ff_chart = wj_chart  
                 AND ff_chart = '{0}'
                 AND ff_gubun = '{1}'
                 AND ff_dc <> 1 
                 ORDER BY ff_ymd desc limit 1", EscapeSqlText(Chart), EscapeSqlText(Gubun))
        ReadDt = My_SELECT(DbConnection, Sql, WSREC.DBDir)
        If ReadDt.Rows.Count = 0 Then
            Return False
        Else
            injukinfo.Chart = Chart
            injukinfo.Suname = ReadDt.Rows(0)("wj_csuname")
            injukinfo.Sex = ReadDt.Rows(0)("wj_sex")
            injukinfo.birthDay = ReadDt.Rows(0)("wj_birthday")
            injukinfo.Age = AgeCalculate(todayymd, injukinfo.birthDay)
            ' The AgeCalculate text is cut to two digits when it starts with 0 and to three
            ' otherwise, so a result starting 045 shows as 45 and one starting 102 shows as 102.
            If Left(injukinfo.Age, 1) = "0" Then
                injukinfo.Age = Mid(injukinfo.Age, 2, 2)
            Else
                injukinfo.Age = Left(injukinfo.Age, 3)
            End If
            ' Characters 4 to 7 of the bed code form the room label, with one leading zero dropped
            ' and 호 appended: 0305 becomes 305호. With no bed entry the subquery yields NULL,
            ' ToString gives an empty string, and the label is just 호.
            injukinfo.bsCode = Mid(ReadDt.Rows(0)("bscode").ToString(), 4, 4)
            If Left(injukinfo.bsCode, 1) = "0" Then
                injukinfo.bsCode = Mid(injukinfo.bsCode, 2) + "호"
            Else
                injukinfo.bsCode = injukinfo.bsCode & "호"
            End If

            injukinfo.Ibymd = ReadDt.Rows(0)("ff_ibymd")
            ' The doctor name is resolved from ff_jinchal of that newest record together with
            ' today's date.
            doctorName = doctorNameSeek(ReadDt.Rows(0)("ff_jinchal"), todayymd)


            With sprObj.ActiveSheet
                Dim celltype1 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType()
                ' 2019.07.04) 긴 문장으로 인해 오른쪽 칸의 글씨가 뭉개지는 문제 입니다.
                celltype1.WordWrap = True
                celltype1.Multiline = True

                ' 2019.07.09) 차트 영역 사이의 간격이 넓은 문제를 해결 합니다.
                For i As Integer = 0 To 2
                    ' Spans starting in the first three rows are removed before one span over rows
                    ' 0 to 2 and every current column is added. The header is then a single merged
                    ' cell whose width follows the already trimmed ColumnCount.
                    .RemoveSpanCell(i, 0)
                Next
                .AddSpanCell(0, 0, 3, .ColumnCount)

                ' 2019.04.24) RichTextCellType 불러오기에 폰트사이즈 다 맞추 줬음. 근데 '폰트 크기 조정 창'에서 크기를 조정 하면 크기는 'celltype1'으로 속성에서 변경 해주면 됨.
                CellX(sprObj.ActiveSheet, 0, 0).CellType = celltype1
                ' The RTF colour table makes cf1 red for the bold form name and cf2 black for
                ' labels, with \b0 switching off bold for each value. \line splits the text into
                ' the form name, a chart/name/sex-age line and a doctor/room/admission line.
                CellX(sprObj.ActiveSheet, 0, 0).Value = "{\rtf1\ansi\deff0
{\fonttbl{\f0\fscript\fprq2\fcharset1 dotum;}}
{\colortbl;\red255\green0\blue0;\red0\green0\blue0;\red0\green0\blue255;}" & "\b\fs24\cf1" & String.Format("<{0}>", FormName) & "{\line
\b\fs20\cf2 [차트번호] : " & String.Format("\b0\fs20\cf2 {0}", injukinfo.Chart) & " \b\fs20\cf2 [이 름] : " & String.Format("\b0\fs20\cf2 {0}", injukinfo.Suname) & " \b\fs20\cf2 [성별/나이] : " & String.Format("\b0\fs20\cf2 {0}", injukinfo.Sex + "/" + injukinfo.Age) & "\line\b\fs20\cf2 [담당의] : " & String.Format("\b0\fs20\cf2 {0}", doctorName) & " \b\fs20\cf2 [병 실] : " & String.Format("\b0\fs20\cf2 {0}", injukinfo.bsCode) & "  \b\fs20\cf2 [입원일자] : " & String.Format("\b0\fs20\cf2 {0}", injukinfo.Ibymd) & "}"
            End With

        End If
        Return True

    End Function

    ''' <summary>
    ''' Gijun is the first title column checked, chosen from Scol, and ChkCol is the step between
    ''' checked columns, matching the per-date width HistoryDisplay uses. The first empty title cell
    ''' found sets ColumnCount to that column, dropping it and all columns to its right. For D with
    ''' Scol 2 this gives Gijun 6 and step 4, so columns 6, 10, 14 are checked, and an empty title
    ''' at 10 leaves 10 columns.
    ''' </summary>
    Private Sub NodataDelCol(ByVal sprObj As FpSpread, ByVal TitleRow As Integer, ByVal MM As MffModel, ByVal Scol As Integer)

        Dim Gijun As Integer
        Dim ChkCol As Integer

        With sprObj.ActiveSheet

            ' Only Scol values 1 to 3 are mapped for each type; each branch's Gijun is Scol plus a
            ' fixed offset.
            If MM.TypeCode = "D" Then

                Select Case Scol
                    Case 1
                        Gijun = 5
                    Case 2
                        Gijun = 6
                    Case 3
                        Gijun = 7
                End Select

                ChkCol = 4

            ElseIf MM.TypeCode = "T" Then

                Select Case MM.TypeSebucode
                    Case "1"

                        Select Case Scol
                            Case 1
                                Gijun = 26
                            Case 2
                                Gijun = 27
                            Case 3
                                Gijun = 28
                        End Select

                        ChkCol = 25
                    Case "2"

                        Select Case Scol
                            Case 1
                                Gijun = 14
                            Case 2
                                Gijun = 15
                            Case 3
                                Gijun = 16
                        End Select

                        ChkCol = 13

                    Case "3"

                        Select Case Scol
                            Case 1
                                Gijun = 10
                            Case 2
                                Gijun = 11
                            Case 3
                                Gijun = 12
                        End Select

                        ChkCol = 9
                    Case "4"

                        Select Case Scol
                            Case 1
                                Gijun = 8
                            Case 2
                                Gijun = 9
                            Case 3
                                Gijun = 10
                        End Select

                        ChkCol = 7

                    Case "6"

                        Select Case Scol
                            Case 1
                                Gijun = 6
                            Case 2
                                Gijun = 7
                            Case 3
                                Gijun = 8
                        End Select

                        ChkCol = 5

                    Case "8" ' 내시경

                        Select Case Scol
                            Case 1
                                Gijun = 5
                            Case 2
                                Gijun = 6
                            Case 3
                                Gijun = 7
                        End Select

                        ChkCol = 4

                End Select

            ElseIf MM.TypeCode = "O" Then

                Select Case Scol
                    Case 1
                        Gijun = 3
                    Case 2
                        Gijun = 4
                    Case 3
                        Gijun = 5
                End Select

                ChkCol = 1


            ElseIf MM.TypeCode = "M" Then

                Select Case Scol
                    Case 1
                        Gijun = 2
                    Case 2
                        Gijun = 3
                    Case 3
                        Gijun = 4
                End Select

                ChkCol = 1

            End If


            ' The loop stops at the first empty title, so any filled group after a gap is cut off
            ' too.
            For CCol As Integer = Gijun To .ColumnCount - 1 Step ChkCol
                If CellX(sprObj.ActiveSheet, 0 + TitleRow, CCol).Value = "" Then
                    .ColumnCount = CCol
                    Exit For
                End If
            Next

        End With

    End Sub

    ''' <summary>
    ''' Places the records saved on eYmd into the columns between Scol and Lcol, then calls
    ''' HistoryDisplay for earlier dates. Type M goes straight to HistoryDisplay in
    ''' one-record-per-column mode.
    ''' </summary>
    Private Sub DataInputSpread(ByVal sprObj As FpSpread, ByVal MM As MffModel, ByVal Chart As String, ByVal eYmd As String,
                                ByVal TitleRow As Integer, ByVal Scol As Integer, ByVal Lcol As Integer,
                                ByVal Srow As Integer, ByVal Lrow As Integer)

        Dim ReadDt As DataTable
        Dim CellCnt As Integer = 0
        Dim SCntX As Integer
        Dim CellIndex As Integer

        Dim chk As CheckBoxCellType = GetChkSavedCellType2()

        ' 2017-04-11 EMR에서 서명 가져오는 방법 추가 +
        Dim byteSign As Byte()
        Dim pictImage As Image
        Dim Cell As New ImageCellType

        ' For type M there is no per-date placement: HistoryDisplay lays out every record up to
        ' and including eYmd, one per column.
        If MM.TypeCode = "M" Then HistoryDisplay(sprObj, Srow, Lcol, TitleRow, eYmd, MM, Chart, True) : Exit Sub

        ' Only records on the end date are placed here, and ORDER BY ff_auto fixes the order in
        ' which several rows for that date are written.
        Dim Sql As String = String.Format(" SELECT * FROM fixedform WHERE 1=1 
                 And ff_gubun = '{0}' 
                 AND ff_chart = '{1}' 
                 AND ff_ymd = '{2}' 
                 AND ff_dc <> '1'
                 ORDER BY ff_auto ", EscapeSqlText(MM.Code), EscapeSqlText(Chart), EscapeSqlText(eYmd))
        ReadDt = My_SELECT(DbConnection, Sql, WSREC.DBDir)

        ' With nothing saved on eYmd, only the history to the right of Lcol is shown.
        If ReadDt.Rows.Count = 0 Then Call HistoryDisplay(sprObj, Srow, Lcol, TitleRow, eYmd, MM, Chart) : Exit Sub


        With sprObj.ActiveSheet

            For Each DR As DataRow In ReadDt.Rows

                CellCnt = 0
                For CCol As Integer = Scol To Lcol
                    ' The target column is found by matching. For O and M rows the key is the
                    ' title-row date, with ff_ymd reformatted from yyyyMMdd to yyyy-MM-dd. Other
                    ' rows use the header row just above Srow, which may hold either the
                    ' ff_sebugubun value or that formatted date.
                    If DR("ff_sebugubun") = "O" Or DR("ff_sebugubun") = "M" Then


                        If CellX(sprObj.ActiveSheet, 0 + TitleRow, CCol).Value <> Left(DR("ff_ymd"), 4) & "-" & Mid(DR("ff_ymd"), 5, 2) & "-" & Mid(DR("ff_ymd"), 7, 2) Then Continue For
                        CellIndex = CCol
                        Exit For
                        ' 수정할 셀 위치를 먼저 찾아야 한다.
                    ElseIf CellX(sprObj.ActiveSheet, Srow - 1, CCol).Value = DR("ff_sebugubun") Then
                        CellIndex = CCol
                        Exit For
                    ElseIf CellX(sprObj.ActiveSheet, Srow - 1, CCol).Value = Left(DR("ff_ymd"), 4) & "-" & Mid(DR("ff_ymd"), 5, 2) & "-" & Mid(DR("ff_ymd"), 7, 2) Then
                        CellIndex = CCol
                        Exit For
                    End If

                Next

                ' The row under the title becomes a checkbox tagged "SaveComplete" in the matched
                ' column. It is ticked in every matched column except Lcol.
                CellX(sprObj.ActiveSheet, 1 + TitleRow, CellIndex).CellType = chk

                If CellIndex < Lcol Then CellX(sprObj.ActiveSheet, 1 + TitleRow, CellIndex).Value = True

                CellX(sprObj.ActiveSheet, 1 + TitleRow, CellIndex).Tag = "SaveComplete"

                ' Only D forms with sebu code Y write ff_etc1 into the row two above Srow.
                If MM.TypeCode = "D" And MM.TypeSebucode = "Y" Then CellX(sprObj.ActiveSheet, Srow - 2, CellIndex).Value = DR("ff_etc1")


                ' Data rows run from Srow to RowCount-3, leaving the last two rows for the input
                ' user and the signature. FF_field(CellCnt) maps each row in order to the next
                ' fixedform column, so row Srow reads FF_field(0) and the next row FF_field(1).
                For i As Integer = Srow To .RowCount - 3

                    SCntX = i

                    ' 2016.09.02
                    ' 실명인증 사용하지 않을때, 값 일괄변경 후 체크박스 체크가 안됨.
                    ' 체크함.
                    If CellX(sprObj.ActiveSheet, SCntX, CellIndex).CellType.ToString() = "CheckBoxCellType" Then
                        If DR(FF_field(CellCnt)) = "1" Then
                            CellX(sprObj.ActiveSheet, SCntX, CellIndex).Value = True
                        Else
                            CellX(sprObj.ActiveSheet, SCntX, CellIndex).Value = False
                        End If
                    Else
                        CellX(sprObj.ActiveSheet, SCntX, CellIndex).Value = DR(FF_field(CellCnt))
                    End If
                    CellCnt = CellCnt + 1

                Next

                ' 입력자
                Dim ffauto As Integer = DR("ff_auto")


                ' The second-last row holds ff_inuser for this record.
                CellX(sprObj.ActiveSheet, .RowCount - 2, CellIndex).Value = DR("ff_inuser")

                ' DB localfile에서 서명 가져오기
                If FFsaves.ffSetSign(ffauto, EnumFixedFormSaves.입력) IsNot Nothing Then
                    byteSign = Compressions.Utils.GZipUtils.Decompress(FFsaves.ffSetSign(ffauto, EnumFixedFormSaves.입력))
                Else
                    byteSign = DR("ff_insign")
                End If
                ' 2017-03-22 변경 전
                Dim strImg = Bytes_To_Hex(byteSign)


                ' 2017-04-11 EMR에서 서명 가져오는 방법 추가 : 종료
                Cell.Style = FarPoint.Win.RenderStyle.Tile
                ' The bytes go to hex and back before ImgLoad turns them into the image shown
                ' tiled in the last row.
                pictImage = ImgLoad(Hex_To_Bytes(strImg))
                CellX(sprObj.ActiveSheet, .RowCount - 1, CellIndex).CellType = Cell
                CellX(sprObj.ActiveSheet, .RowCount - 1, CellIndex).Value = pictImage

            Next


            ' History is drawn once, after all end-date records are placed, starting at Lcol+1.
            HistoryDisplay(sprObj, Srow, Lcol, TitleRow, eYmd, MM, Chart)

        End With

    End Sub

    ''' <summary>
    ''' Fills the columns right of Lcol. With TcodeM, every record up to and including eYmd takes
    ''' one column, ordered by date and then ff_etc1, newest first. Otherwise each earlier date gets
    ''' a block of columns whose width depends on the form type, and HdataInput fills it from that
    ''' date's records.
    ''' </summary>
    Private Sub HistoryDisplay(ByVal sprObj As FpSpread, ByVal Srow As Integer, ByVal Lcol As Integer, ByVal TitleRow As Integer, ByVal eYmd As String, ByVal MM As MffModel, ByVal Chart As String, Optional ByVal TcodeM As Boolean = False)

        Dim SCnt As Integer = 0
        Dim Sql As String
        Dim ReadDT As DataTable
        Dim DRCnt As Integer
        Dim ColDiff As Integer
        Dim YR As String
        Dim Ymddd() As String

        Dim SCntX As Integer

        Dim DataCnt As Integer
        Dim Scol As Integer
        Dim Hymd As String
        Dim HCol As Integer

        If TcodeM = True Then

            YR = Left(eYmd, 4)

            Sql = String.Format(" SELECT * FROM fixedform 
                 WHERE ff_gubun = '{0}' And ff_dc <> '1'
                 AND ff_ymd <= '{1}' AND ff_chart = '{2}'
                 ORDER BY ff_ymd DESC, ff_etc1 DESC ", EscapeSqlText(MM.Code), EscapeSqlText(eYmd), EscapeSqlText(Chart))
            ReadDT = My_SELECT(DbConnection, Sql, WSREC.DBDir)

            With sprObj.ActiveSheet

                DataCnt = 1

                Scol = Lcol + 1

                ' Title dates go one per column until either the records or the columns run out;
                ' SCnt counts the dates written.
                For DateCol As Integer = Scol To .ColumnCount - 1 Step DataCnt
                    If ReadDT.Rows.Count <= SCnt Then Exit For
                    Hymd = Left(ReadDT.Rows(SCnt)("ff_ymd"), 4) & "-" & Mid(ReadDT.Rows(SCnt)("ff_ymd"), 5, 2) & "-" & Mid(ReadDT.Rows(SCnt)("ff_ymd"), 7, 2)
                    CellX(sprObj.ActiveSheet, 0 + TitleRow, DateCol).Value = Hymd : SCnt = SCnt + 1
                Next

                Sql = Nothing

                HCol = Scol

                If ReadDT.Rows.Count = 0 Then Exit Sub

                Dim row As DataRow

                ' HdataInputM gets each record in the same order as the titles, one column each,
                ' starting at Lcol+1.
                For Each row In ReadDT.Rows

                    HdataInputM(sprObj, row, HCol, Srow, TitleRow)
                    HCol = HCol + 1

                Next


            End With


        Else


            ' The ff_ymd < eYmd condition excludes the end date, which DataInputSpread already
            ' placed. GROUP BY gives one row per earlier date, newest first, and these are kept in
            ' Ymddd.
            Sql = String.Format(" SELECT * FROM fixedform 
                 WHERE ff_gubun = '{0}' And ff_dc <> '1'
                 AND ff_ymd < '{1}' AND ff_chart = '{2}'
                 GROUP BY ff_ymd ORDER BY ff_ymd DESC ", EscapeSqlText(MM.Code), EscapeSqlText(eYmd), EscapeSqlText(Chart))
            ReadDT = My_SELECT(DbConnection, Sql, WSREC.DBDir)

            If (ReadDT.Rows.Count = 0) Then Exit Sub


            ReDim Preserve Ymddd(ReadDT.Rows.Count - 1)

            For Each row As DataRow In ReadDT.Rows

                Ymddd(DRCnt) = row("ff_ymd")
                DRCnt = DRCnt + 1

            Next

            ' ColDiff is the per-date block width and must equal both the ChkCol used by
            ' NodataDelCol and the HCol step used below.
            If MM.TypeCode = "D" Then
                ColDiff = 4
            ElseIf MM.TypeCode = "T" Then
                Select Case MM.TypeSebucode
                    Case "1"
                        ColDiff = 25
                    Case "2"
                        ColDiff = 13
                    Case "3"
                        ColDiff = 9
                    Case "4" ' 체온처럼 4개씩 있을경우
                        ColDiff = 7
                    Case "6"
                        ColDiff = 5
                    Case "8" ' 내시경
                        ColDiff = 4
                End Select

            Else
                ColDiff = 1
            End If

            With sprObj.ActiveSheet

                Scol = Lcol + 1

                ' Each date goes into the first column of its block, with the last column left out
                ' of the range. For D with Lcol 5, dates land in columns 6, 10 and 14.
                For DateCol As Integer = Scol To .ColumnCount - 2 Step ColDiff
                    If ReadDT.Rows.Count <= SCnt Then Exit For
                    Hymd = Left(ReadDT.Rows(SCnt)("ff_ymd"), 4) & "-" & Mid(ReadDT.Rows(SCnt)("ff_ymd"), 5, 2) & "-" & Mid(ReadDT.Rows(SCnt)("ff_ymd"), 7, 2)
                    CellX(sprObj.ActiveSheet, 0 + TitleRow, DateCol).Value = Hymd : SCnt = SCnt + 1
                Next

                Sql = Nothing
                ReadDT = Nothing

                HCol = Scol

                ' Each date is queried again for all its rows, and the result is written from
                ' HCol. HCol then moves by the same width as the titles, so each block sits under
                ' its date. The last HdataInput argument differs per type, for example 23 for a
                ' 25-column step; O passes 0 plus the extra True flag and moves one column.
                For Cnt As Integer = 0 To DRCnt - 1 Step 1

                    Sql = String.Format(" SELECT * FROM fixedform 
                                 WHERE ff_gubun = '{0}'
                                 AND ff_ymd = '{1}'
                                 AND ff_chart = '{2}'
                                 AND ff_dc <> '1' ", EscapeSqlText(MM.Code), EscapeSqlText(Ymddd(Cnt)), EscapeSqlText(Chart))
                    ReadDT = My_SELECT(DbConnection, Sql, WSREC.DBDir)

                    If ReadDT.Rows.Count = 0 Then
                        Continue For
                    Else


                        If MM.TypeCode = "D" Then
                            HdataInput(sprObj, ReadDT, MM, HCol, Srow, TitleRow, 2)
                            HCol = HCol + 4

                        ElseIf MM.TypeCode = "T" Then

                            Select Case MM.TypeSebucode
                                Case "1" ' 혈압
                                    HdataInput(sprObj, ReadDT, MM, HCol, Srow, TitleRow, 23)
                                    HCol = HCol + 25
                                Case "2"
                                    HdataInput(sprObj, ReadDT, MM, HCol, Srow, TitleRow, 11)
                                    HCol = HCol + 13
                                Case "3"
                                    HdataInput(sprObj, ReadDT, MM, HCol, Srow, TitleRow, 7)
                                    HCol = HCol + 9
                                Case "4" ' 체온처럼 4개씩 있을경우
                                    HdataInput(sprObj, ReadDT, MM, HCol, Srow, TitleRow, 6)
                                    HCol = HCol + 7
                                Case "6"
                                    HdataInput(sprObj, ReadDT, MM, HCol, Srow, TitleRow, 4)
                                    HCol = HCol + 5
                                Case "8" ' 내시경
                                    HdataInput(sprObj, ReadDT, MM, HCol, Srow, TitleRow, 2)
                                    HCol = HCol + 4

                            End Select

                        ElseIf MM.TypeCode = "O" Then
                            HdataInput(sprObj, ReadDT, MM, HCol, Srow, TitleRow, 0, True)
                            HCol = HCol + 1
                        End If


                    End If

                Next

            End With

        End If

    End Sub

    Private Shared Function EscapeSqlText(ByVal value As String) As String
        ' Escapes the value with MySqlHelper.EscapeString so it can sit inside the single-quoted
        ' literals of the formatted queries. Nothing is treated as an empty string.
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
    End Function

End Class
