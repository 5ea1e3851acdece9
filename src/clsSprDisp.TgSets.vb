' Lays out the active sheet of a FarPoint Spread control as a row of day blocks. The first day is
' editable, and Period later days follow it, each block separated by a narrow spacer column; every
' later-day column is locked. Tg2Sets splits each day into 24/TimeGubun time columns with hour
' headers, and it must call Tg2SetOption first to size the sheet and span each date title. Tg1Sets
' instead gives every day three columns labelled D, E and N. In both, each DataRow of dT fills one
' sheet row from Srow downward, and MM is overwritten per row with that row's cell type and
' check-exception flag.
Option Explicit On

Imports System.Data.SqlClient
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexControls.ctlSpdRecord
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread
Imports pelnodexModels
Imports pelnodexModels.modelConfig
Imports pelnodexModels.modelPatientInfo
Imports pelnodexVarSetup
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType
Imports pelnodexControls
Imports pelnodexModels.modelCommon
Imports pelnodexModels.clsJSON


Partial Public Class clsSprDisp


#Region "processing for EMR_Setting"
    ''' <summary>
    ''' Sets ColumnCount for Period+1 day blocks of colCount columns each, with a spacer after each
    ''' block but the last, and spans the title row across each block.
    ''' </summary>
    Private Sub Tg2SetOption(ByVal spr As FarPoint.Win.Spread.FpSpread, ByVal TitleRow As Integer, ByVal Scol As Integer, ByVal colCount As Integer, ByVal Period As Integer)
        Dim i As Integer = 1
        Dim sheet1 As FarPoint.Win.Spread.SheetView

        sheet1 = spr.ActiveSheet
        ' Example: Scol 1, colCount 24, Period 2 gives 1+24+25*2 = 75 columns. Days occupy 1-24,
        ' 26-49 and 51-74, with spacers at 25 and 50.
        sheet1.ColumnCount = Scol + colCount + ((colCount + 1) * Period)

        ' All three branches reduce to a start of Scol+(i-1)*(colCount+1). For example, Scol 2 and
        ' colCount 12 give 2*2+1*11 = 15 = 2+13 for the second day. A Scol outside 1..3 gets no
        ' spans.
        For i = 1 To Period + 1
            If Scol = 1 Then
                sheet1.AddSpanCell(0 + TitleRow, Scol * i + (i - 1) * colCount, 1, colCount)
            ElseIf Scol = 2 Then

                sheet1.AddSpanCell(0 + TitleRow, Scol * i + (i - 1) * (colCount - 1), 1, colCount)
            ElseIf Scol = 3 Then
                sheet1.AddSpanCell(0 + TitleRow, Scol * i + (i - 1) * (colCount - 2), 1, colCount)
            End If
        Next
        sheet1 = Nothing
    End Sub

    ''' <summary>
    ''' Mise en page 요소 조정
    ''' </summary>
    Private Sub Tg2Sets(ByVal sprobj As FarPoint.Win.Spread.FpSpread, ByVal TitleRow As Integer, ByVal Scol As Integer, ByVal Srow As Integer, ByVal Lcol As Integer, ByVal Period As Integer, ByVal TimeGubun As String,
                         ByVal dT As DataTable, ByVal MM As modEMRStructure.MffModel, ByVal eymd As String)

        ' The three checkbox types come from shared helpers. Only chkCelType and chkSavCellType
        ' are assigned to cells below.
        Dim chkCelType As FarPoint.Win.Spread.CellType.CheckBoxCellType = GetCheckCellType()
        Dim chkDefCelType As FarPoint.Win.Spread.CellType.CheckBoxCellType = GetCheckSaveCellType()
        Dim chkSavCellType As FarPoint.Win.Spread.CellType.CheckBoxCellType = GetChkSavedCellType2()
        Dim txtCellType As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim cbCellType As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim i As Integer
        Dim AddCols As Integer
        Dim AddHiwnd As Integer
        ' Sheet row for the current DataRow. It starts at Srow and moves down one row per DataRow.
        Dim cntDtrow As Integer = Srow
        Dim cntDtcol As Integer = Lcol + 1
        Dim sheet1 As FarPoint.Win.Spread.SheetView
        ' TimeGubun is the step in hours, and each case derives colCount = 24/TimeGubun. i =
        ' colCount+1 is the block width including the spacer, AddCols = Scol+colCount-1 is the
        ' first day's last column, and AddHiwnd is the first day's column width. Example: "3" with
        ' Scol 1 gives 8 columns, i 9 and AddCols 8. A code outside these six matches no case, so
        ' i and AddCols stay 0 and the sheet is not resized.
        Select Case TimeGubun
            Case "1"
                AddCols = 24 + (Scol - 1)
                AddHiwnd = 37
                i = 25
                ' This must run before the loops below, because it sets the ColumnCount they use
                ' as their bound.
                Tg2SetOption(sprobj, TitleRow, Scol, 24, Period)
            Case "2"
                AddCols = 12 + (Scol - 1)
                AddHiwnd = 48
                i = 13
                Tg2SetOption(sprobj, TitleRow, Scol, 12, Period)
            Case "3"
                AddCols = 8 + (Scol - 1)
                AddHiwnd = 52
                i = 9
                Tg2SetOption(sprobj, TitleRow, Scol, 8, Period)
            Case "4"
                AddCols = 6 + (Scol - 1)
                AddHiwnd = 55
                i = 7
                Tg2SetOption(sprobj, TitleRow, Scol, 6, Period)
            Case "6"
                AddCols = 4 + (Scol - 1)
                AddHiwnd = 60
                i = 5
                Tg2SetOption(sprobj, TitleRow, Scol, 4, Period)
            Case "8"
                AddCols = 3 + (Scol - 1)
                AddHiwnd = 60
                i = 4
                Tg2SetOption(sprobj, TitleRow, Scol, 3, Period)
        End Select

        sheet1 = sprobj.ActiveSheet
        ' eymd is read as yyyyMMdd and written as yyyy-MM-dd into the title cell. That cell is the
        ' start of the first day's span.
        CellX(sheet1, 0 + TitleRow, Scol).Value = Microsoft.VisualBasic.Left(eymd, 4) & "-" & Mid(eymd, 5, 2) & "-" & Mid(eymd, 7, 2)

        ' Hour headers for the first day go in row Srow-1. The first cell adds TimeGubun to its
        ' own current value, and each later cell adds it to the cell on its left. Example: a first
        ' cell holding 0 with TimeGubun "4" yields 04, 08, 12, 16, 20, 24.
        For r As Integer = Scol To AddCols
            sheet1.Columns(r).Width = AddHiwnd

            If r = Scol Then
                CellX(sheet1, Srow - 1, r).Value = Format(Val(CellX(sheet1, Srow - 1, r).Value) + CDbl(TimeGubun), "00")
            Else
                CellX(sheet1, Srow - 1, r).Value = Format(Val(CellX(sheet1, Srow - 1, r - 1).Value) + CDbl(TimeGubun), "00")
            End If
        Next

        ' Each DataRow becomes sheet row cntDtrow. With an empty table, no data rows are typed and
        ' the later-day headers below are never written.
        For Each dR As DataRow In dT.Rows

            ' MM is shared scratch state, so its values are valid only for the current DataRow.
            MM.CellType = dR("mff_celltype")
            MM.ChkExcept = dR("mff_chkexcept")

            ' Every column from Scol to the end is visited for every DataRow. The width and header
            ' writes are repeated per row, and the Srow checks keep the additive steps from
            ' compounding.
            For r1 As Integer = Scol To sheet1.ColumnCount - 1
                ' Row 1+TitleRow gets the saved-checkbox type across all days. Only columns before
                ' Lcol, the first day, are tagged "chkR".
                If r1 < Lcol Then
                    CellX(sheet1, 1 + TitleRow, r1).CellType = chkSavCellType
                    CellX(sheet1, 1 + TitleRow, r1).Tag = "chkR"
                Else
                    CellX(sheet1, 1 + TitleRow, r1).CellType = chkSavCellType

                End If

                ' Lcol is treated as the spacer after the first day: it gets a narrow width and
                ' plain text type.
                If r1 = Lcol Then
                    sheet1.Columns(r1).Width = 5
                    sheet1.Columns(r1).CellType = txtCellType
                End If
                ' Later-day columns are locked, so only the first day accepts input. Scol picks
                ' which remainder of r1 Mod i marks a spacer (Scol-1) and which marks a day's
                ' first column (Scol).
                If r1 >= Lcol + 1 Then
                    sheet1.Columns(r1).Locked = True

                    Select Case Scol

                        Case 1
                            ' With Scol 1 and i 25, the spacers fall at 25, 50 and so on, all
                            ' multiples of i.
                            If r1 Mod i = 0 Then
                                sheet1.Columns(r1).Width = 5

                            ElseIf r1 Mod i = 1
                                ' The header is bumped only on the first data row, so TimeGubun is
                                ' added once rather than once per DataRow.
                                If cntDtrow = Srow Then
                                    CellX(sheet1, 2 + TitleRow, r1).Value = Format(Val(CellX(sheet1, 2 + TitleRow, r1).Value) + CDbl(TimeGubun), "00")
                                    If CDbl(TimeGubun) = 1 Then
                                        sheet1.Columns(r1).Width = 37
                                    Else
                                        sheet1.Columns(r1).Width = 42
                                    End If
                                End If
                                Select Case MM.CellType
                                    Case "chk"
                                        CellX(sheet1, cntDtrow, r1).CellType = chkCelType
                                    Case "txt"
                                        CellX(sheet1, cntDtrow, r1).CellType = txtCellType
                                    Case "cmb"
                                        CellX(sheet1, cntDtrow, r1).CellType = txtCellType
                                End Select
                            Else
                                ' Remaining later-day columns derive their header from the column
                                ' to the left. This branch has no Srow check, but rewriting per
                                ' row gives the same value, because the block's first header
                                ' changes only on the first row.
                                If r1 > AddCols Then
                                    CellX(sheet1, 2 + TitleRow, r1).Value = Format(Val(CellX(sheet1, 2 + TitleRow, r1 - 1).Value) + CDbl(TimeGubun), "00")
                                    If CDbl(TimeGubun) = 1 Then
                                        sheet1.Columns(r1).Width = 37
                                    Else
                                        sheet1.Columns(r1).Width = 42
                                    End If
                                    Select Case MM.CellType
                                        Case "chk"
                                            CellX(sheet1, cntDtrow, r1).CellType = chkCelType
                                        Case "txt"
                                            CellX(sheet1, cntDtrow, r1).CellType = txtCellType
                                        Case "cmb"
                                            CellX(sheet1, cntDtrow, r1).CellType = txtCellType
                                    End Select
                                End If


                            End If

                        Case 2
                            ' Scol 2 shifts the pattern by one: spacers have remainder 1 and first
                            ' columns remainder 2. For example, with i 13, the spacer is at 14 and
                            ' the next day starts at 15.
                            If r1 Mod i = 1 Then
                                sheet1.Columns(r1).Width = 5
                            ElseIf r1 Mod i = 2
                                If cntDtrow = Srow Then
                                    CellX(sheet1, 2 + TitleRow, r1).Value = Format(Val(CellX(sheet1, 2 + TitleRow, r1).Value) + CDbl(TimeGubun), "00")
                                    If CDbl(TimeGubun) = 1 Then
                                        sheet1.Columns(r1).Width = 37
                                    Else
                                        sheet1.Columns(r1).Width = 42
                                    End If
                                End If
                                Select Case MM.CellType
                                    Case "chk"
                                        CellX(sheet1, cntDtrow, r1).CellType = chkCelType
                                    Case "txt"
                                        CellX(sheet1, cntDtrow, r1).CellType = txtCellType
                                    Case "cmb"
                                        CellX(sheet1, cntDtrow, r1).CellType = txtCellType
                                End Select
                            Else
                                ' Same header chaining as in the Scol 1 branch, but written only
                                ' on the first data row.
                                If r1 > AddCols Then
                                    If cntDtrow = Srow Then
                                        CellX(sheet1, 2 + TitleRow, r1).Value = Format(Val(CellX(sheet1, 2 + TitleRow, r1 - 1).Value) + CDbl(TimeGubun), "00")
                                        If CDbl(TimeGubun) = 1 Then
                                            sheet1.Columns(r1).Width = 37
                                        Else
                                            sheet1.Columns(r1).Width = 42
                                        End If
                                    End If
                                    Select Case MM.CellType
                                        Case "chk"
                                            CellX(sheet1, cntDtrow, r1).CellType = chkCelType
                                        Case "txt"
                                            CellX(sheet1, cntDtrow, r1).CellType = txtCellType
                                        Case "cmb"
                                            CellX(sheet1, cntDtrow, r1).CellType = txtCellType
                                    End Select

                                End If
                            End If

                        Case 3
                            ' Scol 3 shifts the pattern by two: spacers have remainder 2 and first
                            ' columns remainder 3.
                            If r1 Mod i = 2 Then
                                sheet1.Columns(r1).Width = 5
                            ElseIf r1 Mod i = 3
                                If cntDtrow = Srow Then
                                    CellX(sheet1, 2 + TitleRow, r1).Value = Format(Val(CellX(sheet1, 2 + TitleRow, r1).Value) + CDbl(TimeGubun), "00")
                                    If CDbl(TimeGubun) = 1 Then
                                        sheet1.Columns(r1).Width = 37
                                    Else
                                        sheet1.Columns(r1).Width = 42
                                    End If
                                End If
                                Select Case MM.CellType
                                    Case "chk"
                                        CellX(sheet1, cntDtrow, r1).CellType = chkCelType
                                    Case "txt"
                                        CellX(sheet1, cntDtrow, r1).CellType = txtCellType
                                    Case "cmb"
                                        CellX(sheet1, cntDtrow, r1).CellType = txtCellType
                                End Select
                            Else
                                If r1 > AddCols Then
                                    If cntDtrow = Srow Then
                                        CellX(sheet1, 2 + TitleRow, r1).Value = Format(Val(CellX(sheet1, 2 + TitleRow, r1 - 1).Value) + CDbl(TimeGubun), "00")
                                        If CDbl(TimeGubun) = 1 Then
                                            sheet1.Columns(r1).Width = 37
                                        Else
                                            sheet1.Columns(r1).Width = 42
                                        End If
                                    End If
                                    Select Case MM.CellType
                                        Case "chk"
                                            CellX(sheet1, cntDtrow, r1).CellType = chkCelType
                                        Case "txt"
                                            CellX(sheet1, cntDtrow, r1).CellType = txtCellType
                                        Case "cmb"
                                            CellX(sheet1, cntDtrow, r1).CellType = txtCellType
                                    End Select
                                End If

                            End If
                    End Select
                End If
                ' First-day data cells take their type from mff_celltype, and "cmb" is shown as
                ' plain text. Only check cells here receive the ChkExcept flag as Tag "Y" or "N",
                ' so later-day checkboxes carry no tag.
                If r1 < Lcol Then
                    Select Case MM.CellType
                        Case "chk"
                            CellX(sheet1, cntDtrow, r1).CellType = chkCelType
                            If MM.ChkExcept = "Y" Then
                                CellX(sheet1, cntDtrow, r1).Tag = "Y"
                            Else
                                CellX(sheet1, cntDtrow, r1).Tag = "N"
                            End If
                        Case "txt"
                            CellX(sheet1, cntDtrow, r1).CellType = txtCellType
                        Case "cmb"
                            CellX(sheet1, cntDtrow, r1).CellType = txtCellType

                    End Select
                End If

            Next
            ' Advance to the sheet row for the next DataRow.
            cntDtrow = cntDtrow + 1
        Next

        ' Centre every column, including the ones before Scol, after all cell types are set.
        For r As Integer = 0 To sheet1.ColumnCount - 1
            sheet1.Columns(r).VerticalAlignment = CellVerticalAlignment.Center
            sheet1.Columns(r).HorizontalAlignment = CellHorizontalAlignment.Center
        Next
        sheet1 = Nothing

    End Sub

    ''' <summary>
    ''' Lays out days as three shift columns (D, E, N) plus one spacer each. Every block is 4
    ''' columns wide, so no time step is needed.
    ''' </summary>
    Private Sub Tg1Sets(ByVal sprObj As FarPoint.Win.Spread.FpSpread, ByVal TitleRow As Integer, ByVal Scol As Integer, ByVal Srow As Integer, ByVal Period As Integer,
                        ByVal chkTinput As Boolean, ByVal dT As DataTable, ByVal MM As modEMRStructure.MffModel, ByVal eymd As String)

        Dim chkCelType As FarPoint.Win.Spread.CellType.CheckBoxCellType = GetCheckCellType()
        Dim chkDefCelType As FarPoint.Win.Spread.CellType.CheckBoxCellType = GetCheckSaveCellType()
        Dim chkSavCellType As FarPoint.Win.Spread.CellType.CheckBoxCellType = GetChkSavedCellType2()
        Dim txtCellType As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim cbCellType As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim i As Integer
        Dim AddCols As Integer
        Dim AddHiwnd As Integer
        Dim cntDtrow As Integer = Srow
        ' First column of the second day, used as the start of the width and lock pass.
        Dim cntDtcol As Integer = Scol + 4
        Dim sheet1 As FarPoint.Win.Spread.SheetView

        sheet1 = sprObj.ActiveSheet
        ' Example: Scol 1, Period 2 gives 1+4+8 = 13 columns. Days occupy 1-3, 5-7 and 9-11, with
        ' spacers at 4, 8 and 12.
        sheet1.ColumnCount = Scol + 4 + (4 * Period)
        CellX(sheet1, 0 + TitleRow, Scol).Value = Microsoft.VisualBasic.Left(eymd, 4) & "-" & Mid(eymd, 5, 2) & "-" & Mid(eymd, 7, 2)
        ' A TypeSebucode of "Y" only switches the first shift header cell to text; the labels are
        ' still written below.
        If MM.TypeSebucode = "Y" Then
            CellX(sheet1, 2 + TitleRow, Scol).CellType = txtCellType
        End If
        ' When chkTinput is set, the D/E/N labels move down to row 3+TitleRow, and row 2+TitleRow
        ' at Scol becomes a text cell.
        If chkTinput = True Then
            CellX(sheet1, 2 + TitleRow, Scol).CellType = txtCellType
            CellX(sheet1, 3 + TitleRow, Scol).Value = "D"
            CellX(sheet1, 3 + TitleRow, Scol + 1).Value = "E"
            CellX(sheet1, 3 + TitleRow, Scol + 2).Value = "N"


        Else
            CellX(sheet1, 2 + TitleRow, Scol).Value = "D"
            CellX(sheet1, 2 + TitleRow, Scol + 1).Value = "E"
            CellX(sheet1, 2 + TitleRow, Scol + 2).Value = "N"
        End If

        ' The date title spans the first day's three shift columns. The later days' spans are
        ' added at the end.
        sheet1.AddSpanCell(0 + TitleRow, Scol, 1, 3)

        For Each dR As DataRow In dT.Rows
            MM.CellType = dR("mff_celltype")
            MM.ChkExcept = dR("mff_chkexcept")

            For r1 As Integer = Scol To sheet1.ColumnCount - 1

                ' The first day's three columns get the tagged saved-checkbox header and width 80.
                ' These widths are set only inside the data-row loop, so they depend on dT having
                ' at least one row.
                If r1 <= Scol + 2 Then
                    CellX(sheet1, 1 + TitleRow, r1).CellType = chkSavCellType
                    CellX(sheet1, 1 + TitleRow, r1).Tag = "chkR"
                    sheet1.Columns(r1).Width = 80
                Else
                    CellX(sheet1, 1 + TitleRow, r1).CellType = chkSavCellType

                End If
                sheet1.Columns(r1).VerticalAlignment = CellVerticalAlignment.Center
                sheet1.Columns(r1).HorizontalAlignment = CellHorizontalAlignment.Center

                ' Later days start past the first spacer. Each Mod divisor (Scol+1, Scol+2,
                ' Scol+3) equals 4, so a spacer is found wherever r1 Mod 4 equals (Scol+3) Mod 4.
                ' Example: with Scol 3, spacers sit at 6, 10, 14, all with remainder 2.
                If r1 > Scol + 3 Then
                    Select Case Scol

                        Case 3
                            If r1 Mod (Scol + 1) = 2 Then
                                ' Spacer cells in later days get no cell type, so no checkbox or
                                ' text editor appears in them.
                                CellX(sheet1, cntDtrow, r1).CellType = Nothing
                            Else
                                Select Case MM.CellType
                                    Case "chk"
                                        CellX(sheet1, cntDtrow, r1).CellType = chkCelType
                                    Case "txt"
                                        CellX(sheet1, cntDtrow, r1).CellType = txtCellType
                                    Case "cmb"
                                        CellX(sheet1, cntDtrow, r1).CellType = txtCellType
                                End Select
                            End If

                        Case 2
                            If r1 Mod (Scol + 2) = 1 Then
                                CellX(sheet1, cntDtrow, r1).CellType = Nothing
                            Else
                                Select Case MM.CellType
                                    Case "chk"
                                        CellX(sheet1, cntDtrow, r1).CellType = chkCelType
                                    Case "txt"
                                        CellX(sheet1, cntDtrow, r1).CellType = txtCellType
                                    Case "cmb"
                                        CellX(sheet1, cntDtrow, r1).CellType = txtCellType
                                End Select
                            End If

                        Case 1
                            If r1 Mod (Scol + 3) = 0 Then
                                CellX(sheet1, cntDtrow, r1).CellType = Nothing
                            Else
                                Select Case MM.CellType
                                    Case "chk"
                                        CellX(sheet1, cntDtrow, r1).CellType = chkCelType
                                    Case "txt"
                                        CellX(sheet1, cntDtrow, r1).CellType = txtCellType
                                    Case "cmb"
                                        CellX(sheet1, cntDtrow, r1).CellType = txtCellType
                                End Select
                            End If
                    End Select


                Else

                    ' The first spacer, at Scol+3, is narrowed and typed as text for the whole
                    ' column. The first day's data cells get their typed editor and the ChkExcept
                    ' tag.
                    If r1 = Scol + 3 Then
                        sheet1.Columns(Scol + 3).Width = 5
                        sheet1.Columns(Scol + 3).CellType = txtCellType
                    Else
                        Select Case MM.CellType
                            Case "chk"
                                CellX(sheet1, cntDtrow, r1).CellType = chkCelType
                                If MM.ChkExcept = "Y" Then
                                    CellX(sheet1, cntDtrow, r1).Tag = "Y"
                                Else
                                    CellX(sheet1, cntDtrow, r1).Tag = "N"
                                End If
                            Case "txt"
                                CellX(sheet1, cntDtrow, r1).CellType = txtCellType
                            Case "cmb"
                                CellX(sheet1, cntDtrow, r1).CellType = txtCellType

                        End Select

                    End If
                End If
            Next
            cntDtrow = cntDtrow + 1
        Next

        ' Runs once after the data rows. Later-day spacers are cleared in row Srow and narrowed to
        ' 5, shift columns get width 42, and every later-day column is locked so only the first
        ' day stays editable.
        For r As Integer = cntDtcol To sheet1.ColumnCount - 1
            If Scol = 3 Then
                If r Mod (Scol + 1) = 2 Then
                    CellX(sheet1, Srow, r).Value = ""
                    sheet1.Columns(r).Width = 5
                Else
                    sheet1.Columns(r).Width = 42
                End If
            ElseIf Scol = 2
                If r Mod (Scol + 2) = 1 Then
                    CellX(sheet1, Srow, r).Value = ""
                    sheet1.Columns(r).Width = 5
                Else
                    sheet1.Columns(r).Width = 42
                End If
            ElseIf Scol = 1
                If r Mod (Scol + 3) = 0 Then
                    CellX(sheet1, Srow, r).Value = ""
                    sheet1.Columns(r).Width = 5
                Else
                    sheet1.Columns(r).Width = 42
                End If
            End If
            sheet1.Columns(r).Locked = True
        Next

        ' Writes D, E and N into row Srow-1 for every day block, stepping 4 from Scol. The last
        ' block ends before the trailing spacer, so r+2 stays within ColumnCount.
        For r As Integer = Scol To sheet1.ColumnCount - 1 Step 4
            CellX(sheet1, Srow - 1, r).Value = "D"
            CellX(sheet1, Srow - 1, r + 1).Value = "E"
            CellX(sheet1, Srow - 1, r + 2).Value = "N"

        Next

        For r As Integer = 0 To sheet1.ColumnCount - 1
            sheet1.Columns(r).VerticalAlignment = CellVerticalAlignment.Center
            sheet1.Columns(r).HorizontalAlignment = CellHorizontalAlignment.Center
        Next

        ' Scol is ByVal, so advancing it only moves the local start to the next day, and the
        ' caller's value is unchanged. Each pass adds one three-column title span, and the
        ' loop runs once per later day.
        For i = 1 To Period
            ' Example: Scol 1 and Period 2 add spans starting at columns 5 and 9, each three
            ' columns wide.
            sheet1.AddSpanCell(0 + TitleRow, Scol + 4, 1, 3)
            Scol = Scol + 4
        Next
        sheet1 = Nothing
    End Sub

#End Region
End Class
