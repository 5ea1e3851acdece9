' Fills a spread sheet from a table of item rows and builds checkbox cell types and a saved-form
' lookup for related screens. HangmokSpr writes each row's three name levels into columns 0 to 2
' and colours them, then labels the title and author rows. It then merges cells through
' AddSpanCellRow and AddSpanCellCol, using the column count from the last row read. cfDisplay
' reads one stored form with its patient data and hands it to a form class loaded by reflection.
' MMSED2chk only checks whether a baselist setting exists.
Option Strict Off
Option Explicit On

Imports pelnodexModCommon.modCommon
Imports pelnodexModels.modEMRStructure
Imports pelnodexModComSpread.modComSpread
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports FarPoint.Excel
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Windows.Forms
Imports Newtonsoft.Json

Partial Public Class clsSprDisp

    ''' <summary>
    ''' Data rows start at Srow and go one sheet row each. MM is overwritten on every pass, so after
    ''' the loop it holds the last row's values, and its CellSu drives the spans below. MM.TypeCode
    ''' and MM.TypeSebucode are never set here, so the caller must fill them first.
    ''' </summary>
    Private Sub HangmokSpr(ByVal sprObj As FpSpread, ByVal dt As DataTable, ByVal TitleRow As Integer, ByVal MM As MffModel, ByVal Srow As Integer, ByVal sCol As Integer, ByVal eCol As Integer)

        Dim Crow As Integer = Srow
        With sprObj.ActiveSheet
            For Each DRs As DataRow In dt.Rows

                MM.Num = DRs.Item("mff_num")
                MM.BigCode = DRs.Item("mff_bigcode")
                MM.BigName = DRs.Item("mff_bigname")
                MM.MidCode = DRs.Item("mff_midcode")
                MM.MidName = DRs.Item("mff_midname")
                MM.SmlCode = DRs.Item("mff_smlcode")
                MM.SmlName = DRs.Item("mff_smlname")
                MM.CellType = DRs.Item("mff_celltype")
                MM.BackColor = DRs.Item("mff_backcolor")
                MM.FontColor = DRs.Item("mff_fontcolor")
                MM.CellSu = DRs.Item("mff_cell")

                ' An empty font colour becomes black ("0,0,0") so ColorFromArgb_Str always gets a
                ' colour string.
                If MM.FontColor = "" Then MM.FontColor = "0,0,0"

                MM.ChkExcept = DRs.Item("mff_chkexcept")

                ' Each name is written only when it is non-empty. Blank cells are what
                ' AddSpanCellRow and AddSpanCellCol later read as "merge into the cell above or to
                ' the left".
                If MM.BigName <> "" Then
                    .CellX(Crow, 0).Value = MM.BigName

                    If MM.MidName <> "" Then
                        .Cells(Crow, 1).Value = MM.MidName
                        If MM.SmlName <> "" Then .CellX(Crow, 2).Value = MM.SmlName
                    End If
                Else
                    If MM.MidName <> "" Then
                        .Cells(Crow, 1).Value = MM.MidName
                        If MM.SmlName <> "" Then .CellX(Crow, 2).Value = MM.SmlName
                    Else
                        If MM.SmlName <> "" Then .CellX(Crow, 2).Value = MM.SmlName
                    End If
                End If

                ' CellSu is the number of name columns in use (1 to 3). Each used name column and
                ' the data columns get the row's colours. Cases "1" and "2" stop at eCol - 1,
                ' while case "3" runs through eCol.
                Select Case MM.CellSu

                    Case "1"
                        .CellX(Crow, 0).BackColor = pelnodexModCommon.modCommon.ColorFromArgb_Str(MM.BackColor)
                        .CellX(Crow, 0).ForeColor = pelnodexModCommon.modCommon.ColorFromArgb_Str(MM.FontColor)
                        For jj = sCol To eCol - 1
                            .CellX(Crow, jj).BackColor = pelnodexModCommon.modCommon.ColorFromArgb_Str(MM.BackColor)
                            .CellX(Crow, jj).ForeColor = pelnodexModCommon.modCommon.ColorFromArgb_Str(MM.FontColor)
                        Next

                    Case "2"
                        .CellX(Crow, 0).BackColor = pelnodexModCommon.modCommon.ColorFromArgb_Str(MM.BackColor)
                        .CellX(Crow, 1).BackColor = pelnodexModCommon.modCommon.ColorFromArgb_Str(MM.BackColor)
                        .CellX(Crow, 0).ForeColor = pelnodexModCommon.modCommon.ColorFromArgb_Str(MM.FontColor)
                        .CellX(Crow, 1).ForeColor = pelnodexModCommon.modCommon.ColorFromArgb_Str(MM.FontColor)
                        For jj = sCol To eCol - 1
                            .CellX(Crow, jj).BackColor = pelnodexModCommon.modCommon.ColorFromArgb_Str(MM.BackColor)
                            .CellX(Crow, jj).ForeColor = pelnodexModCommon.modCommon.ColorFromArgb_Str(MM.FontColor)
                        Next
                    Case "3"
                        .CellX(Crow, 0).BackColor = pelnodexModCommon.modCommon.ColorFromArgb_Str(MM.BackColor)
                        .CellX(Crow, 1).BackColor = pelnodexModCommon.modCommon.ColorFromArgb_Str(MM.BackColor)
                        .CellX(Crow, 2).BackColor = pelnodexModCommon.modCommon.ColorFromArgb_Str(MM.BackColor)
                        .CellX(Crow, 0).ForeColor = pelnodexModCommon.modCommon.ColorFromArgb_Str(MM.FontColor)
                        .CellX(Crow, 1).ForeColor = pelnodexModCommon.modCommon.ColorFromArgb_Str(MM.FontColor)
                        .CellX(Crow, 2).ForeColor = pelnodexModCommon.modCommon.ColorFromArgb_Str(MM.FontColor)
                        For jj = sCol To eCol
                            .CellX(Crow, jj).BackColor = pelnodexModCommon.modCommon.ColorFromArgb_Str(MM.BackColor)
                            .CellX(Crow, jj).ForeColor = pelnodexModCommon.modCommon.ColorFromArgb_Str(MM.FontColor)
                        Next
                End Select
                Crow += 1
            Next

            ' Rows above Srow (the title rows) and the last two rows (author rows) get column 0
            ' spanned across CellSu columns and centred. With CellSu "3", for example, their label
            ' covers columns 0 to 2.
            For ii As Integer = 0 To .RowCount - 1
                If ii < Srow Or ii > .RowCount - 3 Then
                    .AddSpanCell(ii, 0, 1, MM.CellSu)
                    .CellX(ii, 0).HorizontalAlignment = CellHorizontalAlignment.Center
                    .CellX(ii, 0).VerticalAlignment = CellVerticalAlignment.Center
                End If
                ' Every row, data rows included, is given its preferred height plus 10 so wrapped
                ' text is not clipped.
                .Rows(ii).Height = .GetPreferredRowHeight(ii) + 10
            Next

            .CellX(0 + TitleRow, 0).Value = "날짜"
            .CellX(1 + TitleRow, 0).Value = "저장할 열 선택"
            .CellX(1 + TitleRow, 0).ForeColor = Color.Red
            .Rows(0 + TitleRow).Height = 40
            .Rows(0 + TitleRow).Font = New Font("굴림", 11, FontStyle.Bold)
            .Rows(1 + TitleRow).Height = 40
            .Rows(1 + TitleRow).Font = New Font("굴림", 11, FontStyle.Bold)

            ' The number of labelled header rows after the first two depends on TypeCode. "D" with
            ' TypeSebucode "Y" uses rows TitleRow+2 and TitleRow+3. "T", plain "D" and "M" with
            ' "Y" use only TitleRow+2.
            Select Case MM.TypeCode

                Case "D"
                    If MM.TypeSebucode = "Y" Then
                        .CellX(2 + TitleRow, 0).Value = "시간입력"
                        .CellX(3 + TitleRow, 0).Value = "당일구분"
                    Else
                        .CellX(2 + TitleRow, 0).Value = "당일구분"
                    End If

                Case "T"
                    .CellX(2 + TitleRow, 0).Value = "시간"

                Case "M"
                    If MM.TypeSebucode = "Y" Then
                        .CellX(2 + TitleRow, 0).Value = "시간입력"
                    End If
            End Select

            ' The two bottom rows always hold the author name and signature labels. The span
            ' routines stop short of them.
            .CellX(.RowCount - 2, 0).Value = "작성자 이름"
            .CellX(.RowCount - 1, 0).Value = "작성자 서명"

            ' A single name column needs no merging. With two or three columns, each parent column
            ' is merged down over blank rows, and blank cells in the last name column are merged
            ' sideways.
            Select Case MM.CellSu
                Case "2"
                    Call AddSpanCellRow(sprObj, 0, Srow)
                    Call AddSpanCellCol(sprObj, 1, Srow)
                Case "3"
                    Call AddSpanCellRow(sprObj, 0, Srow)
                    Call AddSpanCellRow(sprObj, 1, Srow)
                    Call AddSpanCellCol(sprObj, 2, Srow)
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Merges runs of blank cells in column Gubun into the filled cell above them. StartRow = 0
    ''' marks "no open run". Example: iiChk 5, row 5 "A", rows 6 and 7 blank, row 8 "B". At row 6,
    ''' StartRow becomes 5 and SpanCnt 2. At row 7, SpanCnt becomes 3. At row 8, AddSpanCell(5,
    ''' Gubun, 3, 1) runs and the counters reset.
    ''' </summary>
    Private Sub AddSpanCellRow(ByVal sprObj As FpSpread, ByVal Gubun As Integer, ByVal iiChk As Integer)

        Dim SpanCnt As Integer = 1
        Dim StartRow As Integer

        With sprObj.ActiveSheet
            ' The loop goes through RowCount - 2, which is the author-name row. Its column 0 label
            ' counts as a non-blank cell and closes a run still open in column 0 or 1.
            For ii As Integer = iiChk To .RowCount - 2
                If Gubun = 0 Then 'BigName
                    If .CellX(ii, Gubun).Value = "" Then
                        If StartRow = 0 Then StartRow = ii - 1
                        SpanCnt += 1
                    Else
                        If SpanCnt > 1 Then
                            .AddSpanCell(StartRow, Gubun, SpanCnt, 1)
                            SpanCnt = 1
                            StartRow = 0
                        End If
                    End If
                ElseIf Gubun = 1 Then 'MidName
                    ' For the middle column, a filled cell in column 0 also ends the run, so a
                    ' middle-level merge never crosses into the next top-level group.
                    If .CellX(ii, 0).Value = "" Then
                        If .CellX(ii, Gubun).Value = "" Then
                            If StartRow = 0 Then StartRow = ii - 1
                            SpanCnt += 1
                        Else
                            If SpanCnt > 1 Then
                                .AddSpanCell(StartRow, Gubun, SpanCnt, 1)
                                SpanCnt = 1
                                StartRow = 0
                            End If
                        End If
                    Else
                        If SpanCnt > 1 Then
                            .AddSpanCell(StartRow, Gubun, SpanCnt, 1)
                            SpanCnt = 1
                            StartRow = 0
                        End If
                    End If
                ElseIf Gubun = 2 Then 'SmlName
                    ' For the last column, a run is only extended or closed while column 1 is
                    ' blank. Rows with a filled column 1 leave the counters unchanged.
                    If .CellX(ii, 1).Value = "" Then
                        If .CellX(ii, Gubun).Value = "" Then
                            If StartRow = 0 Then StartRow = ii - 1
                            SpanCnt += 1
                        Else
                            If SpanCnt > 1 Then
                                .AddSpanCell(StartRow, Gubun, SpanCnt, 1)
                                SpanCnt = 1
                                StartRow = 0
                            End If
                        End If
                    End If
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' For each data row, excluding the two author rows, a blank name cell is covered by widening
    ''' the cell to its left. With Gubun 1, a blank column 1 makes column 0 span 2 columns. With
    ''' Gubun 2, a blank column 1 makes column 0 span 3 columns, and a blank column 2 makes column 1
    ''' span 2 columns.
    ''' </summary>
    Private Sub AddSpanCellCol(ByVal sprObj As FpSpread, ByVal Gubun As Integer, ByVal iiChk As Integer)

        With sprObj.ActiveSheet
            For ii As Integer = iiChk To .RowCount - 3
                For jj As Integer = 1 To Gubun
                    If .CellX(ii, jj).Value = "" Then
                        If Gubun = 2 Then
                            If jj = 2 Then
                                .AddSpanCell(ii, jj - 1, 1, 2)
                            Else
                                .AddSpanCell(ii, jj - 1, 1, 3)
                            End If
                        ElseIf Gubun = 1 Then
                            .AddSpanCell(ii, jj - 1, 1, 2)
                        End If
                    End If
                Next
            Next
        End With
    End Sub

    ''' <summary>
    ''' In each checkbox factory, the normal, disabled and pressed states share one image, so the
    ''' look depends only on the checked value.
    ''' </summary>
    Private Function GetCheckCellType() As CheckBoxCellType

        Dim CBCT As New CheckBoxCellType
        With CBCT
            .Picture.True = My.Resources.chkBlackMini01
            .Picture.TrueDisabled = My.Resources.chkBlackMini01
            .Picture.TruePressed = My.Resources.chkBlackMini01
            .Picture.False = My.Resources.chkBlackMini00
            .Picture.FalseDisabled = My.Resources.chkBlackMini00
            .Picture.FalsePressed = My.Resources.chkBlackMini00
        End With

        Return CBCT

    End Function

    Private Function GetCheckSaveCellType() As CheckBoxCellType

        Dim CBCT As New CheckBoxCellType
        With CBCT
            .Picture.True = My.Resources.rdchkRed1
            .Picture.TrueDisabled = My.Resources.rdchkRed1
            .Picture.TruePressed = My.Resources.rdchkRed1
            .Picture.False = My.Resources.rdchkRed
            .Picture.FalseDisabled = My.Resources.rdchkRed
            .Picture.FalsePressed = My.Resources.rdchkRed
        End With

        Return CBCT

    End Function

    Private Function GetChkSavedCellType() As CheckBoxCellType

        Dim CBCT As New CheckBoxCellType
        With CBCT
            .Picture.True = My.Resources.chkW02
            .Picture.TrueDisabled = My.Resources.chkW02
            .Picture.TruePressed = My.Resources.chkW02
            .Picture.False = My.Resources.chkW01
            .Picture.FalseDisabled = My.Resources.chkW01
            .Picture.FalsePressed = My.Resources.chkW01
        End With

        Return CBCT

    End Function

    ''' <summary>
    ''' Uses the same chkW01 image as GetChkSavedCellType but for the checked state, with chkW03 for
    ''' unchecked.
    ''' </summary>
    Private Function GetChkSavedCellType2() As CheckBoxCellType

        Dim CBCT As New CheckBoxCellType
        With CBCT
            .Picture.True = My.Resources.chkW01
            .Picture.TrueDisabled = My.Resources.chkW01
            .Picture.TruePressed = My.Resources.chkW01
            .Picture.False = My.Resources.chkW03
            .Picture.FalseDisabled = My.Resources.chkW03
            .Picture.FalsePressed = My.Resources.chkW03
        End With

        Return CBCT

    End Function

    ''' <summary>
    ''' Maps a 0-based index to a field column name; for example, 4 gives "ff_field5". For an index
    ''' outside 0 to 99 the loop never assigns, so the function returns Nothing.
    ''' </summary>
    Private Function FF_field(ByVal gubun As Integer) As String

        For ii As Integer = 0 To 99
            If gubun = ii Then
                FF_field = "ff_field" & ii + 1
                Exit For
            End If
        Next

    End Function

    ''' <summary>
    ''' Loads the fixedform row whose ff_auto equals Auto, skipping rows with ff_dc = 1, and returns
    ''' False when there is none. The subquery takes the bsh code with the latest bsh_ymd on or
    ''' before the form date for the same chart and ff_ibymd.
    ''' </summary>
    Public Function cfDisplay(ByVal sprObj As FpSpread, ByVal Gubun As String, ByVal Auto As Integer) As Boolean

        Dim Sql As String
        Dim dt As DataTable

        Sql = " SELECT fixedform.*, wj_csuname, wj_sex, wj_birthday "
        Sql += ",(SELECT bsh_bscode FROM bsh WHERE bsh_chart = ff_chart AND bsh_ibymd = ff_ibymd AND bsh_ymd <= ff_ymd ORDER BY bsh_ymd DESC LIMIT 1) bscode "
        Sql += " FROM fixedform "
        Sql += " INNER JOIN wj "
        Sql += " ON ff_chart = wj_chart "
        Sql += " WHERE ff_auto = '" & Auto & "' "
        Sql += " AND ff_dc <> 1 "

        dt = My_SELECT(DbConnection, Sql, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            dt.Dispose() : dt = Nothing
            Return False
        End If

        ' When no spread is passed, SpreadMake is called first and SpreadPrint after loading, so
        ' the form is built and printed without a visible grid.
        Dim blChartLookup As Boolean = (sprObj Is Nothing)
        If blChartLookup Then
            SpreadMake(sprObj)
        End If

        ' Only the first matching row is used, even if several forms share the same ff_auto.
        Dim DRs As DataRow = dt.Rows(0)
        dt.Dispose()
        ' clsCForm is reached late-bound by reflection, so cfDataReadFromDR and cFormLoad are
        ' resolved only at run time.
        With DllReflection("pelnodexCommonForm.dll", "clsCForm")
            Dim CF_REC As CommonformRecord = .cfDataReadFromDR(DRs)
            Dim csuBirth As String = Trim(DRs.Item("wj_birthday") & "")

            CF_REC.SuName = Trim(DRs.Item("wj_csuname") & "")
            CF_REC.Sex = Trim(DRs.Item("wj_sex") & "")
            ' Age is taken from the first three characters of AgeCalculate's result. Val reads the
            ' leading number from them, based on the form's write date rather than today.
            CF_REC.Age = Val(Left(AgeCalculate(CF_REC.WriteYmd, csuBirth), 3))
            CF_REC.bsCode = Trim(DRs.Item("bscode") & "")

            ' Layout is suspended while cFormLoad fills the sheet. It is resumed only if the
            ' spread still exists and is not disposed afterwards.
            sprObj.SuspendLayout()
            .cFormLoad(sprObj, sprObj.ActiveSheetIndex, CF_REC, Gubun)
            If sprObj IsNot Nothing AndAlso sprObj.IsDisposed = False Then sprObj.ResumeLayout()
        End With

        If blChartLookup Then
            SpreadPrint(sprObj, "")
        End If
        Return True

    End Function

    ''' <summary>
    ''' Returns True when at least one baselist row has bl_gubun 'cf' and bl_myung 'D2'. It is
    ''' Shared, so it can be called without a clsSprDisp instance.
    ''' </summary>
    Public Shared Function MMSED2chk() As Boolean
        Dim Sql As String

        Sql = " SELECT 1 FROM baselist WHERE bl_gubun = 'cf' AND bl_myung = 'D2' "

        If My_SELECT(DbConnection, Sql, WSREC.DBDir).Rows.Count <> 0 Then Return True

        Return False

    End Function

End Class
