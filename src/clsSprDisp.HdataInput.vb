' Lays out a fixed-form sheet on a FarPoint Spread and fills it with saved records. TableToSpread
' reads the form definition for a code from makefixform and copies its form-level settings into
' the MffModel. It then sizes the sheet for the form type, calls a layout routine (Tg1Sets to
' Tg4Sets) and HangmokSpr, and returns the column and row bounds through ByRef parameters.
' HdataInput and HdataInputM later write saved records into the laid-out columns: item values from
' Srow down, a checked title cell tagged with ff_auto, the entering user in the second-to-last row
' and a signature image in the last row. Layout and fill must use the same TitleRow and Srow,
' because both rely on that row arrangement.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports pelnodexControls
Imports pelnodexModels
Imports pelnodexModCommon
Imports pelnodexModComSpread

Partial Public Class clsSprDisp



    ''' <summary>
    ''' Writes saved records from dT into data columns. In daily mode only dT.Rows(0) is used, so dT
    ''' must hold at least one row. Otherwise each column from DataInputCol to DataInputCol+LastCol
    ''' is filled from whichever record's ff_sebugubun equals that column's key header cell.
    ''' </summary>
    Private Sub HdataInput(sprObj As FarPoint.Win.Spread.FpSpread, dT As DataTable, MM As modEMRStructure.MffModel, DataInputCol As Integer, Srow As Integer, TitleRow As Integer, LastCol As Integer, Optional DailyBool As Boolean = False)
        Dim cnt As Integer = 0
        ' One ImageCellType instance is shared by every signature cell this call writes.
        Dim DrawImageCellType As New FarPoint.Win.Spread.CellType.ImageCellType()
        '저장된 데이타 입력단위, 타이틀, 서명 데이타 보여주기
        Dim i As Integer
        Dim str서명 As String
        Dim imgDrawImage As Image
        Dim b As Byte()
        GetChkSavedCellType2()
        Dim workSheet As FarPoint.Win.Spread.SheetView = sprObj.ActiveSheet

        If DailyBool Then
            ' The last sheet column is excluded here; in the Tg3Sets layout that column is the
            ' trailing 5-wide spacer.
            If DataInputCol < workSheet.ColumnCount - 1 Then
                ' Item rows run from Srow to RowCount-3, and cnt advances with them, so sheet row
                ' Srow+k takes field FF_field(k). Example: Srow 2 and RowCount 14 give rows 2..11,
                ' which read FF_field(0)..FF_field(9).
                For i = Srow To workSheet.RowCount - 3
                    'chk 셋트
                    If CellX(workSheet, i, DataInputCol).CellType.ToString = "CheckBoxCellType" Then
                        If dT.Rows(0)(FF_field(cnt)) = "1" Then
                            CellX(workSheet, i, DataInputCol).Value = True
                        Else
                            CellX(workSheet, i, DataInputCol).Value = False
                        End If
                    Else
                        CellX(workSheet, i, DataInputCol).Value = dT.Rows(0)(FF_field(cnt))
                    End If
                    cnt += 1
                Next
                '타이틀 ROW 불러오기
                CellX(workSheet, 1 + TitleRow, DataInputCol).Value = True
                CellX(workSheet, 1 + TitleRow, DataInputCol).Tag = dT.Rows(0)("ff_auto")
                ' The second-to-last row holds the entering user, and the last row holds the
                ' signature image.
                CellX(workSheet, workSheet.RowCount - 2, DataInputCol).Value = dT.Rows(0)("ff_inuser")
                '완료사인 불려오기
                If Not FFsaves.ffSetSign(dT.Rows(0)("ff_auto"), EnumFixedFormSaves.입력) Is Nothing Then
                    b = ConvenientLib.Compressions.Utils.GZipUtils.Decompress(FFsaves.ffSetSign(dT.Rows(0)("ff_auto"), EnumFixedFormSaves.입력))
                Else
                    b = dT.Rows(0)("ff_insign")
                End If
                ' The bytes pass through Bytes_To_Hex and back through Hex_To_Bytes before ImgLoad
                ' builds the image.
                str서명 = modCommon.Bytes_To_Hex(b)
                DrawImageCellType.Style = FarPoint.Win.RenderStyle.Tile

                '완료사인 불려오기
                imgDrawImage = modCommon.ImgLoad(modCommon.Hex_To_Bytes(str서명))
                ' The image cell type is assigned before the value, so the last row renders the
                ' signature tiled.
                CellX(workSheet, workSheet.RowCount - 1, DataInputCol).CellType = DrawImageCellType
                CellX(workSheet, workSheet.RowCount - 1, DataInputCol).Value = imgDrawImage
            End If
        Else
            ' Each pass handles one sheet column. The loop stops at the sheet edge, so a LastCol
            ' larger than the remaining columns does not index past the sheet.
            For j As Integer = 0 To LastCol
                If DataInputCol + j >= workSheet.ColumnCount Then Exit For
                ' cnt is reset once per column, so a matched record's fields are read starting
                ' from FF_field(0).
                cnt = 0
                ' Candidate records are limited both by dT.Rows.Count and by LastCol; records past
                ' index LastCol are never considered.
                For i2 As Integer = 0 To LastCol
                    If dT.Rows.Count > i2 Then
                        CellX(workSheet, 1 + TitleRow, DataInputCol + j).Tag = dT.Rows(i2)("ff_auto")
                        '셋트 내용 불러오기
                        If MM.TypeSebucode = "Y" Then
                            ' Records are placed by key equality, not by their order in dT, and a
                            ' column whose key matches no record keeps its cells as they were.
                            If CellX(workSheet, 3 + TitleRow, DataInputCol + j).Value = dT.Rows(i2)("ff_sebugubun") Then
                                '타이틀 ROW 불러오기
                                CellX(workSheet, 2 + TitleRow, DataInputCol + j).Value = dT.Rows(i2)("ff_etc1")
                                For i = Srow To workSheet.RowCount - 3
                                    'chk 셋트
                                    If CellX(workSheet, i, DataInputCol + j).CellType.ToString = "CheckBoxCellType" Then
                                        If dT.Rows(i2)(FF_field(cnt)) = "1" Then
                                            CellX(workSheet, i, DataInputCol + j).Value = True
                                        Else
                                            CellX(workSheet, i, DataInputCol + j).Value = False
                                        End If
                                    Else
                                        CellX(workSheet, i, DataInputCol + j).Value = dT.Rows(i2)(FF_field(cnt))
                                    End If
                                    cnt += 1
                                Next
                                '타이틀 ROW 존재 CHECK
                                CellX(workSheet, 1 + TitleRow, DataInputCol + j).Value = True
                                CellX(workSheet, workSheet.RowCount - 2, DataInputCol + j).Value = dT.Rows(i2)("ff_inuser")

                                If Not FFsaves.ffSetSign(dT.Rows(i2)("ff_auto"), EnumFixedFormSaves.입력) Is Nothing Then
                                    b = ConvenientLib.Compressions.Utils.GZipUtils.Decompress(FFsaves.ffSetSign(dT.Rows(i2)("ff_auto"), EnumFixedFormSaves.입력))
                                Else
                                    b = dT.Rows(i2)("ff_insign")
                                End If
                                str서명 = modCommon.Bytes_To_Hex(b)
                                DrawImageCellType.Style = FarPoint.Win.RenderStyle.Tile

                                '완료사인 불려오기
                                imgDrawImage = modCommon.ImgLoad(modCommon.Hex_To_Bytes(str서명))
                                CellX(workSheet, workSheet.RowCount - 1, DataInputCol + j).CellType = DrawImageCellType
                                CellX(workSheet, workSheet.RowCount - 1, DataInputCol + j).Value = imgDrawImage
                            End If
                        Else
                            ' Without the extra header row the key is at 2+TitleRow, and no
                            ' ff_etc1 title is written.
                            If CellX(workSheet, 2 + TitleRow, DataInputCol + j).Value = dT.Rows(i2)("ff_sebugubun") Then
                                For i = Srow To workSheet.RowCount - 3
                                    'chk 셋트
                                    If CellX(workSheet, i, DataInputCol + j).CellType.ToString = "CheckBoxCellType" Then
                                        If dT.Rows(i2)(FF_field(cnt)) = "1" Then
                                            CellX(workSheet, i, DataInputCol + j).Value = True
                                        Else
                                            CellX(workSheet, i, DataInputCol + j).Value = False
                                        End If
                                    Else
                                        CellX(workSheet, i, DataInputCol + j).Value = dT.Rows(i2)(FF_field(cnt))
                                    End If
                                    cnt += 1
                                Next
                                '타이틀 ROW 존재 CHECK
                                CellX(workSheet, 1 + TitleRow, DataInputCol + j).Value = True
                                CellX(workSheet, workSheet.RowCount - 2, DataInputCol + j).Value = dT.Rows(i2)("ff_inuser")

                                If Not FFsaves.ffSetSign(dT.Rows(i2)("ff_auto"), EnumFixedFormSaves.입력) Is Nothing Then
                                    b = ConvenientLib.Compressions.Utils.GZipUtils.Decompress(FFsaves.ffSetSign(dT.Rows(i2)("ff_auto"), EnumFixedFormSaves.입력))
                                Else
                                    b = dT.Rows(i2)("ff_insign")
                                End If
                                str서명 = modCommon.Bytes_To_Hex(b)
                                DrawImageCellType.Style = FarPoint.Win.RenderStyle.Tile

                                '완료사인 불려오기
                                imgDrawImage = modCommon.ImgLoad(modCommon.Hex_To_Bytes(str서명))
                                CellX(workSheet, workSheet.RowCount - 1, DataInputCol + j).CellType = DrawImageCellType
                                CellX(workSheet, workSheet.RowCount - 1, DataInputCol + j).Value = imgDrawImage
                            End If
                        End If
                    End If
                Next
            Next
        End If
        workSheet = Nothing
    End Sub

    ''' <summary>
    ''' Writes one record into one column, with no key matching. Any column inside the sheet is
    ''' accepted, including the last one. Row layout and signature handling otherwise follow
    ''' HdataInput.
    ''' </summary>
    Private Sub HdataInputM(sprObj As FarPoint.Win.Spread.FpSpread, dR As DataRow, DataInputCol As Integer, Srow As Integer, TitleRow As Integer)
        Dim cnt As Integer = 0
        Dim DrawImageCellType As New FarPoint.Win.Spread.CellType.ImageCellType()
        '저장된 데이타 입력단위, 타이틀, 서명 데이타 보여주기
        Dim i As Integer
        Dim str서명 As String
        Dim imgDrawImage As Image
        Dim b As Byte()
        GetChkSavedCellType2()
        Dim workSheet As FarPoint.Win.Spread.SheetView = sprObj.ActiveSheet

        If DataInputCol < workSheet.ColumnCount Then
            For i = Srow To workSheet.RowCount - 3
                'chk 셋트
                If CellX(workSheet, i, DataInputCol).CellType.ToString = "CheckBoxCellType" Then
                    If dR(FF_field(cnt)) = "1" Then
                        CellX(workSheet, i, DataInputCol).Value = True
                    Else
                        CellX(workSheet, i, DataInputCol).Value = False
                    End If
                Else
                    CellX(workSheet, i, DataInputCol).Value = dR(FF_field(cnt))
                End If
                cnt += 1
            Next
            '타이틀 ROW 불러오기
            CellX(workSheet, 1 + TitleRow, DataInputCol).Value = True
            CellX(workSheet, 1 + TitleRow, DataInputCol).Tag = dR("ff_auto")
            ' ff_etc1 is written only when row 2+TitleRow is a header row above the items.
            ' Example: with TitleRow 0 and Srow 3, row 2 gets the title. With Srow 2, row 2 is the
            ' first item row and is left alone.
            If 2 + TitleRow < Srow Then CellX(workSheet, 2 + TitleRow, DataInputCol).Value = dR("ff_etc1")
            CellX(workSheet, workSheet.RowCount - 2, DataInputCol).Value = dR("ff_inuser")
            '완료사인 불려오기
            If Not FFsaves.ffSetSign(dR("ff_auto"), EnumFixedFormSaves.입력) Is Nothing Then
                b = ConvenientLib.Compressions.Utils.GZipUtils.Decompress(FFsaves.ffSetSign(dR("ff_auto"), EnumFixedFormSaves.입력))
            Else
                b = dR("ff_insign")
            End If
            str서명 = modCommon.Bytes_To_Hex(b)
            DrawImageCellType.Style = FarPoint.Win.RenderStyle.Tile

            '완료사인 불려오기
            imgDrawImage = modCommon.ImgLoad(modCommon.Hex_To_Bytes(str서명))
            CellX(workSheet, workSheet.RowCount - 1, DataInputCol).CellType = DrawImageCellType
            CellX(workSheet, workSheet.RowCount - 1, DataInputCol).Value = imgDrawImage
            workSheet = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Returns False, leaving Name, MM and the ByRef bounds unchanged, when makefixform has no rows
    ''' for Code. Otherwise it returns True with Scol at the first column after the row-title
    ''' columns, Srow at the first item row and Lrow at the last item row.
    ''' </summary>
    Private Function TableToSpread(sprObj As FarPoint.Win.Spread.FpSpread, Code As String,
                                 ByRef Name As String, SearchPeriod As Integer,
                                 eYmd As String,
                                 ByVal TitleRow As Integer, ByRef Scol As Integer, ByRef Lcol As Integer, ByRef Srow As Integer, ByRef Lrow As Integer, ByRef MM As modEMRStructure.MffModel) As Boolean

        Dim dt As DataTable
        Dim Sql As String
        Dim Period As String
        ' Code is escaped with MySqlHelper.EscapeString, and Nothing is treated as an empty
        ' string.
        Sql = String.Format(" SELECT * FROM makefixform 
                     WHERE mff_code = '{0}' ", MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(Code, "")))
        dt = modCommon.My_SELECT(DbConnection, Sql, WSREC.DBDir)
        ' Each returned row is one item of the form; the first row also supplies the form-level
        ' settings.
        If Not dt.Rows.Count = 0 Then
            Period = CStr(SearchPeriod)
            '전역번수를 모델에 담아준다.
            MM.Code = dt.Rows(0)("mff_code")
            MM.FormName = dt.Rows(0)("mff_name")
            MM.TypeCode = dt.Rows(0)("mff_typecode")
            MM.TypeSebucode = dt.Rows(0)("mff_typesebucode")
            MM.ComboList = dt.Rows(0)("mff_combolist")
            MM.Gubun = dt.Rows(0)("mff_sayonggubun")
            ' CellSu is the number of leading row-title columns and becomes Scol, the first column
            ' after them.
            MM.CellSu = dt.Rows(0)("mff_cell")

            Scol = MM.CellSu
            Name = MM.FormName
            Dim workSheet As FarPoint.Win.Spread.SheetView = sprObj.ActiveSheet
            Select Case MM.TypeCode
                ' Row count is the number of items plus the header rows plus two trailing rows
                ' (user and signature). Example: type "D" with "Y", 10 items and TitleRow 0 give
                ' RowCount 16, Srow 4, items in rows 4..13, the user in row 14 and the signature
                ' in row 15.
                Case "D"
                    If MM.TypeSebucode = "Y" Then
                        workSheet.RowCount = dt.Rows.Count + 6 + TitleRow
                        Srow = 4 + TitleRow
                        Call Tg1Sets(sprObj, TitleRow, Scol, Srow, Period, True, dt, MM, eYmd)
                    Else
                        workSheet.RowCount = dt.Rows.Count + 5 + TitleRow
                        Srow = 3 + TitleRow
                        Call Tg1Sets(sprObj, TitleRow, Scol, Srow, Period, True, dt, MM, eYmd)
                    End If
                    ' For type "D", Lcol is always four columns from Scol, whatever the subtype.
                    Lcol = Scol + 3

                    Call HangmokSpr(sprObj, dt, TitleRow, MM, Srow, Scol, Lcol)

                ' For type "T", the column count and Lcol depend on the subtype code. A subtype
                ' not listed leaves ColumnCount and Lcol as they were.
                Case "T"
                    workSheet.RowCount = dt.Rows.Count + 5 + TitleRow
                    Select Case MM.TypeSebucode
                        Case "1"
                            workSheet.ColumnCount = MM.CellSu + 25
                            Lcol = Scol + 24
                        Case "2"
                            workSheet.ColumnCount = MM.CellSu + 26
                            Lcol = Scol + 12
                        Case "3"
                            workSheet.ColumnCount = MM.CellSu + 27
                            Lcol = Scol + 8
                        Case "4"
                            workSheet.ColumnCount = MM.CellSu + 21
                            Lcol = Scol + 6
                        Case "6"
                            workSheet.ColumnCount = MM.CellSu + 15
                            Lcol = Scol + 4
                        Case "8"
                            workSheet.ColumnCount = MM.CellSu + 12
                            Lcol = Scol + 3
                    End Select

                    Srow = 3 + TitleRow
                    Call Tg2Sets(sprObj, TitleRow, Scol, Srow, Lcol, Period, MM.TypeSebucode, dt, MM, eYmd)
                    Call HangmokSpr(sprObj, dt, TitleRow, MM, Srow, Scol, Lcol)

                ' Type "O" has two header rows and Lcol one column past Scol, which is Tg3Sets'
                ' narrow spacer next to the input column.
                Case "O"
                    workSheet.RowCount = dt.Rows.Count + 4 + TitleRow
                    Lcol = Scol + 1
                    Srow = 2 + TitleRow
                    Call Tg3Sets(sprObj, TitleRow, Scol, Srow, Period, dt, MM, eYmd)
                    Call HangmokSpr(sprObj, dt, TitleRow, MM, Srow, Scol, Lcol)

                ' Type "M" adds a header row when the subtype is "Y", and its Lcol equals Scol.
                Case "M"
                    If MM.TypeSebucode = "Y" Then
                        workSheet.RowCount = dt.Rows.Count + 5 + TitleRow
                        Srow = 3 + TitleRow
                    Else
                        workSheet.RowCount = dt.Rows.Count + 4 + TitleRow
                        Srow = 2 + TitleRow
                    End If
                    Lcol = Scol
                    Dim Sql2 As String
                    Dim dt2 As DataTable
                    ' Selects the fixedform records for this form whose ff_dc is not '1' and whose
                    ' ff_ymd is at or before eYmd; both values are escaped.
                    Sql2 = String.Format(" SELECT * FROM fixedform
                                 WHERE ff_gubun = '{0}' AND ff_dc <> '1'
                                 AND ff_ymd <= '{1}' ", MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(MM.Code, "")), MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(eYmd, "")))

                    dt2 = modCommon.My_SELECT(DbConnection, Sql2, WSREC.DBDir)
                    ' Period is a String here, and this comparison relies on Option Strict Off
                    ' conversion. A SearchPeriod of 0 means one column per matching record; for
                    ' example, 7 matching records give 7 columns.
                    If Period = 0 Then
                        Period = dt2.Rows.Count
                    End If
                    Call Tg4Sets(sprObj, TitleRow, Scol, Srow, Period, dt, MM, eYmd)
                    Call HangmokSpr(sprObj, dt, TitleRow, MM, Srow, Scol, Lcol)
            End Select

            ' Row-title column widths depend on CellSu: 3 gives all three columns width 80, 2
            ' gives both columns width 120, and any other value sizes only column 0, to 240. With
            ' CellSu 0 the loop does not run.
            For i As Integer = 0 To Scol - 1
                Select Case MM.CellSu
                    Case 3
                        workSheet.Columns(i).Width = 80
                    Case 2
                        If i <= 1 Then workSheet.Columns(i).Width = 120
                    Case Else
                        If i = 0 Then workSheet.Columns(i).Width = 240
                End Select
            Next
            ' Lrow is the last item row; the two rows below it hold the user and the signature.
            Lrow = workSheet.RowCount - 3
            workSheet = Nothing
        Else
            '재고양식 없는데 제대로 작성되지 않았다,
            TableToSpread = False
            Exit Function
        End If
        TableToSpread = True
    End Function


    ''' <summary>
    ''' Builds the type "M" layout. Scol is a 5-wide spacer, followed by Period locked columns 100
    ''' wide. Each of those columns gets a saved-check cell in its title row and an item cell type
    ''' on every item row.
    ''' </summary>
    Private Sub Tg4Sets(sprobj As FarPoint.Win.Spread.FpSpread, TitleRow As Integer, Scol As Integer, Srow As Integer, Period As Integer, dT As DataTable, MM As modEMRStructure.MffModel, eymd As String)
        Dim chk1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = GetCheckCellType()
        Dim chkSaved1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = GetChkSavedCellType2()

        Dim txt1 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ChkSrowCt As Integer = Srow '체크박스 시작행 번호 변경할 행번호를 0수준으로 빼고온다
        With sprobj.ActiveSheet
            ' ColumnCount becomes Scol+1+Period for Scol 1 to 3. Example: Scol 2 and Period 7 give
            ' 10 columns: 0-1 are titles, 2 is the spacer and 3..9 are the seven record columns.
            ' Any other Scol leaves the count unchanged.
            Select Case Scol
                Case 1
                    .ColumnCount = 2 + Period '2는 로우타이틀 영역! 0 1  - 컬럼수 - 
                Case 2
                    .ColumnCount = 3 + Period
                Case 3
                    .ColumnCount = 4 + Period
            End Select

            For i As Integer = 0 To .ColumnCount - 1
                .Columns(i).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                .Columns(i).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            Next

            ' ChkSrowCt starts at Srow and advances once per record, so definition row k
            ' configures sheet row Srow+k. MM.CellType and MM.ChkExcept are overwritten on each
            ' pass and end up holding the last item's values.
            For Each r As DataRow In dT.Rows
                MM.CellType = r("mff_celltype")
                MM.ChkExcept = r("mff_chkexcept")
                For j As Integer = Scol To .ColumnCount - 1 '0 1 - 로우 타이틀 부분 - 
                    If j = Scol Then
                        .Columns(Scol).Width = 5
                    ElseIf j > Scol Then
                        .Columns(j).Width = 100
                        .Columns(j).Locked = True
                        CellX(sprobj.ActiveSheet, 1 + TitleRow, j).CellType = chkSaved1
                        ' "cmb" items also get a plain text cell, and an unlisted type keeps the
                        ' cell's existing type.
                        Select Case MM.CellType
                            Case "chk"
                                CellX(sprobj.ActiveSheet, ChkSrowCt, j).CellType = chk1     '체크셋트 출력
                            Case "txt"
                                CellX(sprobj.ActiveSheet, ChkSrowCt, j).CellType = txt1     '체크셋트 출력
                            Case "cmb"
                                CellX(sprobj.ActiveSheet, ChkSrowCt, j).CellType = txt1
                        End Select

                    End If
                Next
                ChkSrowCt = ChkSrowCt + 1 '행계산
            Next
        End With
    End Sub


    ''' <summary>
    ''' Builds the type "O" layout. Scol is an editable 200-wide input column, Scol+1 is a spacer,
    ''' then come Period locked history columns 100 wide, and the last column is a trailing spacer.
    ''' Example: Scol 1 and Period 3 give 7 columns: 1 input, 2 spacer, 3-5 history, 6 spacer.
    ''' </summary>
    Private Sub Tg3Sets(sprobj As FarPoint.Win.Spread.FpSpread, TitleRow As Integer, Scol As Integer, Srow As Integer, Period As Integer, dT As DataTable, MM As modEMRStructure.MffModel, eymd As String)
        Dim chk1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = GetCheckCellType()
        Dim chkR1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = GetCheckSaveCellType()
        Dim chkSaved1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = GetChkSavedCellType2()
        Dim txt1 As New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ChkSrowCt As Integer = Srow '체크박스 시작행 번호 변경할 행번호를 0수준으로 빼고온다
        With sprobj.ActiveSheet
            Select Case Scol
                Case 1
                    .ColumnCount = 4 + Period 'period
                Case 2
                    .ColumnCount = 5 + Period
                Case 3
                    .ColumnCount = 6 + Period
            End Select

            ' eymd is read as eight year-month-day digits: the first four characters, then
            ' characters 5-6 and 7-8, joined with hyphens. The result goes in the top header row
            ' above the input column.
            CellX(sprobj.ActiveSheet, 0 + TitleRow, Scol).Value = Left$(eymd, 4) & "-" & Mid$(eymd, 5, 2) & "-" & Mid$(eymd, 7, 2)
            If MM.TypeSebucode = "Y" Then
                CellX(sprobj.ActiveSheet, 2 + TitleRow, Scol).CellType = txt1
            End If

            For i As Integer = 0 To .ColumnCount - 1
                .Columns(i).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                .Columns(i).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            Next

            For Each r As DataRow In dT.Rows
                MM.CellType = r("mff_celltype")
                MM.ChkExcept = r("mff_chkexcept")
                For j As Integer = Scol To .ColumnCount - 1
                    If j = Scol Then
                        .Columns(Scol).Width = 200
                        CellX(sprobj.ActiveSheet, 1 + TitleRow, Scol).CellType = chkSaved1
                        ' The "chkR" tag sets the input column's title cell apart from the history
                        ' columns' title cells, which get no tag.
                        CellX(sprobj.ActiveSheet, 1 + TitleRow, Scol).Tag = "chkR"
                        Select Case MM.CellType
                            Case "chk"
                                CellX(sprobj.ActiveSheet, ChkSrowCt, j).CellType = chk1     '체크셋트 출력
                                ' Only checkbox items in the input column carry the item's
                                ' ChkExcept flag as a "Y" or "N" tag; history columns get no tag.
                                If MM.ChkExcept = "Y" Then
                                    CellX(sprobj.ActiveSheet, ChkSrowCt, j).Tag = "Y"
                                Else
                                    CellX(sprobj.ActiveSheet, ChkSrowCt, j).Tag = "N"
                                End If
                            Case "txt"
                                CellX(sprobj.ActiveSheet, ChkSrowCt, j).CellType = txt1     '체크셋트 출력
                            Case "cmb"
                                CellX(sprobj.ActiveSheet, ChkSrowCt, j).CellType = txt1
                        End Select

                    ElseIf j = Scol + 1 Then
                        .Columns(Scol + 1).Width = 5
                    ElseIf j > Scol + 1 And Not j = .ColumnCount - 1 Then
                        .Columns(j).Width = 100
                        .Columns(j).Locked = True
                        CellX(sprobj.ActiveSheet, 1 + TitleRow, j).CellType = chkSaved1
                        Select Case MM.CellType
                            Case "chk"
                                CellX(sprobj.ActiveSheet, ChkSrowCt, j).CellType = chk1     '체크셋트 출력
                            Case "txt"
                                CellX(sprobj.ActiveSheet, ChkSrowCt, j).CellType = txt1     '체크셋트 출력
                            Case "cmb"
                                CellX(sprobj.ActiveSheet, ChkSrowCt, j).CellType = txt1

                        End Select
                    Else
                        .Columns(j).Width = 5
                    End If
                Next
                ChkSrowCt = ChkSrowCt + 1 '행계산
            Next
        End With
    End Sub


End Class
