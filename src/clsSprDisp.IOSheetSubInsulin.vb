' Lays out one day's intake-output records as a block of new rows at the bottom of a Spread sheet,
' and also swaps in or prints an insulin sheet for a date range. The block routine grows the sheet
' and writes a date span and a Total label. It then hands each record to a per-row context tied to
' a branch context, and the branch context reaches a shared NumericCellConverter. Two ward flags
' choose which pair of context types, border columns and summed columns is used. After the data
' rows, the last row gets a branch-specific total action and SUM formulas over the rows just
' written, and the insulin routine treats a missing spread as a print request.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports pelnodexCalculateStructure.modCalculate
Imports System.Math
Imports pelnodexCalculateStructure
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports pelnodexModCommon
Imports pelnodexModComSpread.modComSpread

Partial Public Class clsSprDisp


    ''' <summary>
    ''' Appends one block of oioR.Length rows. Records from index 1 up to the upper bound fill every
    ''' row but the last, which becomes the Total row, so element 0 is never written. At least two
    ''' elements are needed because oioR(1).Ymd supplies the date.
    ''' </summary>
    Private Sub IOSheetFormDisplay_sub(sprObj As FarPoint.Win.Spread.FpSpread, oioR() As emrNsIOSheetRecord)
        Dim col As Integer, row As Integer
        Dim k As Integer
        ' The converter is built from Nothing and then holds the spread and cell font that every
        ' branch context reaches through its Formatter or Host property.
        Dim converter As NumericCellConverter = Nothing
        converter = New NumericCellConverter(converter)
        converter.Spread = sprObj
        ' Layout stays suspended through all span, cell, border and formula writes below, and is
        ' resumed at the end of the sub, also when oioR is Nothing.
        converter.Spread.SuspendLayout()
        converter.CellFont = New Font("돋움", 8)
        With converter.Spread.ActiveSheet
            If Not oioR Is Nothing Then
                '입출량 (추가)
                Dim oioRlen As Integer = oioR.Length
                ' The block starts at the sheet's current row count, so it goes below any rows
                ' already present; 10 existing rows and 5 records give RowSt 10 and RowEd 14, both
                ' 0-based.
                Dim OldRow As Integer = .RowCount
                Dim RowSt = OldRow
                Dim RowEd As Integer = RowSt + oioRlen - 1

                Dim j As Integer
                ' Rows are added before any write so that every index from RowSt to RowEd exists.
                .RowCount += oioRlen

                ' The four branches cover each combination of the diet-type and diet-cc flags.
                ' They differ only in context types, converter method, total action, border column
                ' list and summed columns.
                If BaseListData.병동.Diet종류추가 And Not BaseListData.병동.Dietcc추가 Then '해당col:14
                    Dim dietBranch As DietBranchContext = Nothing
                    dietBranch = New DietBranchContext(dietBranch)
                    dietBranch.Formatter = converter
                    ' The date, formatted as 0000-00-00, goes down the whole block at column 1,
                    ' and the Total label goes on the last row only, starting at column 7.
                    Call AddSpanSet(dietBranch.Formatter.Spread.ActiveSheet, RowSt, 1, oioRlen, 6, vbFormat(oioR(1).Ymd, "0000-00-00"), Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    Call AddSpanSet(dietBranch.Formatter.Spread.ActiveSheet, RowEd, 7, 1, 6, "Total", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    ' The branch keeps this converter method as its row-written callback, so the
                    ' row contexts created below can reach it through their Writer.
                    dietBranch.OnRowWritten = New RowAction(Of Integer)(AddressOf dietBranch.Formatter.ConvertNumericCellsGroupA)
                    ' Held back until all data rows are written, then invoked once on RowEd.
                    Dim totalAction As New RowAction(Of Integer)(AddressOf dietBranch.WriteBlankSpans)
                    Dim dietRow As DietRowContext = Nothing
                    ' With 5 records UBound is 4, so j runs 1 to 4 and writes rows 10 to 13,
                    ' leaving row 14 for Total.
                    For j = 1 To UBound(oioR)
                        ' Each row context is built from the previous one and gets the branch, the
                        ' whole record array and the current index, so the row writer picks record
                        ' j itself.
                        dietRow = New DietRowContext(dietRow)
                        dietRow.Writer = dietBranch
                        dietRow.IoRecords = oioR
                        dietRow.CurrentIndex = j
                        ' RowSt advances by one per record, so record j lands on row OldRow + j -
                        ' 1.
                        Call New RowAction(Of Integer)(AddressOf dietRow.WriteIoRow).Invoke(RowSt)
                        ' Borders are reapplied from the current row down to RowEd on every pass,
                        ' so the Total row receives them on each pass and lower data rows several
                        ' times.
                        Call BorderSet(dietRow.Writer.Formatter.Spread.ActiveSheet, RowSt, 1, RowEd, 48, Nothing, True, False, True, True)

                        For row = RowSt To RowEd
                            Call BorderSet(dietRow.Writer.Formatter.Spread.ActiveSheet, row, 7, row, 48, Nothing, False, False, False, True)
                        Next
                        ' Column indexes here are 0-based, and this separator list belongs to the
                        ' diet-type layout; each branch uses its own list.
                        For Each col In {7, 8, 10, 13, 14, 15, 16, 20, 21, 25, 26, 27, 31, 32, 33, 34, 35, 36, 37, 38, 39, 40, 41, 46}
                            Call BorderSet(dietRow.Writer.Formatter.Spread.ActiveSheet, RowSt, col, RowEd, col, Nothing, True, False, False, False)
                        Next
                        RowSt += 1
                    Next
                    Call totalAction.Invoke(RowEd)
                    ' Each pair maps a 0-based column index to its A1 letter, e.g. 14 to O, the
                    ' fifteenth column, so the letter has to change with the index.
                    Dim arrData(,) As Object = {{14, "O"}, {15, "P"}, {20, "U"}, {25, "Z"}, {26, "AA"}, {31, "AF"}, {32, "AG"}, {33, "AH"}, {34, "AI"}, {35, "AJ"}, {36, "AK"}, {37, "AL"}, {38, "AM"}, {39, "AN"}, {40, "AO"}}
                    For k = 0 To UBound(arrData, 1)
                        With dietBranch.Formatter.Spread.ActiveSheet
                            ' A1 row numbers are 1-based, so OldRow + 1 is the first data row and
                            ' RowEd is the row just above Total; with OldRow 10 and RowEd 14 the
                            ' formula is SUM(O11:O14), which covers 0-based rows 10 to 13.
                            .Cells(RowEd, CInt(arrData(k, 0))).Formula = "SUM(" & arrData(k, 1) & (OldRow + 1) & ":" & arrData(k, 1) & RowEd & ")"
                            .Cells(RowEd, CInt(arrData(k, 0))).HorizontalAlignment = CellHorizontalAlignment.Right
                            .Cells(RowEd, CInt(arrData(k, 0))).VerticalAlignment = CellVerticalAlignment.Center
                        End With
                    Next

                ElseIf Not BaseListData.병동.Diet종류추가 And BaseListData.병동.Dietcc추가 Then
                    ' Same steps as the diet-type branch, with cc-specific contexts, the group B
                    ' converter method and WriteEmptyRow as the total action.
                    Dim ccBranch As CcBranchContext = Nothing
                    ccBranch = New CcBranchContext(ccBranch)
                    ccBranch.Formatter = converter
                    Call AddSpanSet(ccBranch.Formatter.Spread.ActiveSheet, RowSt, 1, oioRlen, 6, vbFormat(oioR(1).Ymd, "0000-00-00"), Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    Call AddSpanSet(ccBranch.Formatter.Spread.ActiveSheet, RowEd, 7, 1, 6, "Total", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    ccBranch.OnRowWritten = New RowAction(Of Integer)(AddressOf ccBranch.Formatter.ConvertNumericCellsGroupB)
                    Dim totalAction As New RowAction(Of Integer)(AddressOf ccBranch.WriteEmptyRow)
                    Dim ccRow As CcRowContext = Nothing
                    For j = 1 To UBound(oioR)
                        ccRow = New CcRowContext(ccRow)
                        ccRow.Render = ccBranch
                        ccRow.IoRecords = oioR
                        ccRow.CurrentIndex = j
                        Call New RowAction(Of Integer)(AddressOf ccRow.FillIoRow).Invoke(RowSt)
                        Call BorderSet(ccRow.Render.Formatter.Spread.ActiveSheet, RowSt, 1, RowEd, 48, Nothing, True, False, True, True)

                        For row = RowSt To RowEd
                            Call BorderSet(ccRow.Render.Formatter.Spread.ActiveSheet, row, 7, row, 48, Nothing, False, False, False, True)
                        Next
                        ' The cc layout moves its separators to 17, 18, 22 to 24 and 28 to 34,
                        ' then uses every second column up to 42.
                        For Each col In {7, 8, 10, 13, 14, 15, 16, 17, 18, 22, 23, 24, 28, 29, 30, 31, 32, 33, 34, 36, 38, 40, 42, 46}
                            Call BorderSet(ccRow.Render.Formatter.Spread.ActiveSheet, RowSt, col, RowEd, col, Nothing, True, False, False, False)
                        Next
                        RowSt += 1
                    Next
                    Call totalAction.Invoke(RowEd)
                    ' Sums cover Q and R, the shifted W, X and AC to AI columns, and every second
                    ' column AK, AM and AO.
                    Dim arrData(,) As Object = {{14, "O"}, {15, "P"}, {16, "Q"}, {17, "R"}, {22, "W"}, {23, "X"}, {28, "AC"}, {29, "AD"}, {30, "AE"}, {31, "AF"}, {32, "AG"}, {33, "AH"}, {34, "AI"}, {36, "AK"}, {38, "AM"}, {40, "AO"}}
                    For k = 0 To UBound(arrData, 1)
                        With ccBranch.Formatter.Spread.ActiveSheet
                            .Cells(RowEd, CInt(arrData(k, 0))).Formula = "SUM(" & arrData(k, 1) & (OldRow + 1) & ":" & arrData(k, 1) & RowEd & ")"
                            .Cells(RowEd, CInt(arrData(k, 0))).HorizontalAlignment = CellHorizontalAlignment.Right
                            .Cells(RowEd, CInt(arrData(k, 0))).VerticalAlignment = CellVerticalAlignment.Center
                        End With
                    Next

                ElseIf BaseListData.병동.Diet종류추가 And BaseListData.병동.Dietcc추가 Then
                    ' With both flags set, the branch uses Host and RowDone instead of Formatter
                    ' and OnRowWritten, the group C converter method, and FillZeroCells on the
                    ' Total row.
                    Dim dietCcBranch As DietCcBranchContext = Nothing
                    dietCcBranch = New DietCcBranchContext(dietCcBranch)
                    dietCcBranch.Host = converter
                    Call AddSpanSet(dietCcBranch.Host.Spread.ActiveSheet, RowSt, 1, oioRlen, 6, vbFormat(oioR(1).Ymd, "0000-00-00"), Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    Call AddSpanSet(dietCcBranch.Host.Spread.ActiveSheet, RowEd, 7, 1, 6, "Total", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    ' Each row context reaches this callback through its ZeroRowState.
                    dietCcBranch.RowDone = New RowAction(Of Integer)(AddressOf dietCcBranch.Host.ConvertNumericCellsGroupC)
                    Dim totalAction As New RowAction(Of Integer)(AddressOf dietCcBranch.FillZeroCells)
                    Dim dietCcRow As DietCcRowContext = Nothing
                    For j = 1 To UBound(oioR)
                        dietCcRow = New DietCcRowContext(dietCcRow)
                        dietCcRow.ZeroRowState = dietCcBranch
                        dietCcRow.Records = oioR
                        dietCcRow.RecordIndex = j
                        Call New RowAction(Of Integer)(AddressOf dietCcRow.FillIoRowExtended).Invoke(RowSt)
                        Call BorderSet(dietCcRow.ZeroRowState.Host.Spread.ActiveSheet, RowSt, 1, RowEd, 48, Nothing, True, False, True, True)

                        For row = RowSt To RowEd
                            Call BorderSet(dietCcRow.ZeroRowState.Host.Spread.ActiveSheet, row, 7, row, 48, Nothing, False, False, False, True)
                        Next
                        ' The combined layout is the diet-type separator list with column 17
                        ' added.
                        For Each col In {7, 8, 10, 13, 14, 15, 16, 17, 20, 21, 25, 26, 27, 31, 32, 33, 34, 35, 36, 37, 38, 39, 40, 41, 46}
                            Call BorderSet(dietCcRow.ZeroRowState.Host.Spread.ActiveSheet, RowSt, col, RowEd, col, Nothing, True, False, False, False)
                        Next
                        RowSt += 1
                    Next
                    Call totalAction.Invoke(RowEd)
                    Dim arrData(,) As Object = {{14, "O"}, {15, "P"}, {16, "Q"}, {20, "U"}, {25, "Z"}, {26, "AA"}, {31, "AF"}, {32, "AG"}, {33, "AH"}, {34, "AI"}, {35, "AJ"}, {36, "AK"}, {37, "AL"}, {38, "AM"}, {39, "AN"}, {40, "AO"}}
                    For k = 0 To UBound(arrData, 1)
                        With dietCcBranch.Host.Spread.ActiveSheet
                            .Cells(RowEd, CInt(arrData(k, 0))).Formula = "SUM(" & arrData(k, 1) & (OldRow + 1) & ":" & arrData(k, 1) & RowEd & ")"
                            .Cells(RowEd, CInt(arrData(k, 0))).HorizontalAlignment = CellHorizontalAlignment.Right
                            .Cells(RowEd, CInt(arrData(k, 0))).VerticalAlignment = CellVerticalAlignment.Center
                        End With
                    Next

                ElseIf Not BaseListData.병동.Diet종류추가 And Not BaseListData.병동.Dietcc추가 Then
                    ' With neither flag set, each row is written by an IoRowSnapshot whose Owner
                    ' is this branch, and FillZeroSummaryCells runs on the Total row.
                    Dim plainBranch As PlainBranchContext = Nothing
                    plainBranch = New PlainBranchContext(plainBranch)
                    plainBranch.Host = converter
                    Call AddSpanSet(plainBranch.Host.Spread.ActiveSheet, RowSt, 1, oioRlen, 6, vbFormat(oioR(1).Ymd, "0000-00-00"), Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    Call AddSpanSet(plainBranch.Host.Spread.ActiveSheet, RowEd, 7, 1, 6, "Total", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                    plainBranch.RowDone = New RowAction(Of Integer)(AddressOf plainBranch.Host.ConvertNumericCellsGroupD)
                    Dim totalAction As New RowAction(Of Integer)(AddressOf plainBranch.FillZeroSummaryCells)
                    Dim snapshot As IoRowSnapshot = Nothing
                    For j = 1 To UBound(oioR)
                        snapshot = New IoRowSnapshot(snapshot)
                        snapshot.Owner = plainBranch
                        snapshot.Records = oioR
                        snapshot.RecordIndex = j
                        Call New RowAction(Of Integer)(AddressOf snapshot.WriteRow).Invoke(RowSt)
                        Call BorderSet(snapshot.Owner.Host.Spread.ActiveSheet, RowSt, 1, RowEd, 48, Nothing, True, False, True, True)

                        For row = RowSt To RowEd
                            Call BorderSet(snapshot.Owner.Host.Spread.ActiveSheet, row, 7, row, 48, Nothing, False, False, False, True)
                        Next
                        ' The plain layout sits one column left of the cc layout: 21 to 23, 27 to
                        ' 33 and every second column from 35 to 41.
                        For Each col In {7, 8, 10, 13, 14, 15, 16, 17, 21, 22, 23, 27, 28, 29, 30, 31, 32, 33, 35, 37, 39, 41, 46}
                            Call BorderSet(snapshot.Owner.Host.Spread.ActiveSheet, RowSt, col, RowEd, col, Nothing, True, False, False, False)
                        Next
                        RowSt += 1
                    Next
                    Call totalAction.Invoke(RowEd)
                    ' Fifteen summed columns ending at AN, each letter matched to its 0-based
                    ' index as in the other branches.
                    Dim arrData(,) As Object = {{14, "O"}, {15, "P"}, {16, "Q"}, {21, "V"}, {22, "W"}, {27, "AB"}, {28, "AC"}, {29, "AD"}, {30, "AE"}, {31, "AF"}, {32, "AG"}, {33, "AH"}, {35, "AJ"}, {37, "AL"}, {39, "AN"}}
                    For k = 0 To UBound(arrData, 1)
                        With plainBranch.Host.Spread.ActiveSheet
                            .Cells(RowEd, CInt(arrData(k, 0))).Formula = "SUM(" & arrData(k, 1) & (OldRow + 1) & ":" & arrData(k, 1) & RowEd & ")"
                            .Cells(RowEd, CInt(arrData(k, 0))).HorizontalAlignment = CellHorizontalAlignment.Right
                            .Cells(RowEd, CInt(arrData(k, 0))).VerticalAlignment = CellVerticalAlignment.Center
                        End With
                    Next

                End If
            End If
        End With
        ' Layout is resumed only when the spread still exists and is not disposed.
        If Not converter.Spread Is Nothing AndAlso Not converter.Spread.IsDisposed Then converter.Spread.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Shows the insulin sheet for Symd to Eymd in place of the active sheet, or prints it when
    ''' sprObj is Nothing. It returns True on every path, including when there is nothing to show.
    ''' </summary>
    Public Function InsulinFormDisplay(sprObj As FpSpread, Symd As String, Eymd As String) As Boolean
        Dim bPrint As Boolean
        Dim strPrevSheetName As String, prevTag As Object
        ' A Nothing spread means printing, and SpreadMake is then called with it.
        bPrint = sprObj Is Nothing
        '출력시에만
        If bPrint = True Then
            Call SpreadMake(sprObj)
        End If

        strPrevSheetName = Nothing
        prevTag = Nothing
        ' On screen, the old sheet's name and tag are kept so the replacement sheet can carry
        ' them.
        If bPrint = False Then
            strPrevSheetName = sprObj.ActiveSheet.SheetName
            prevTag = sprObj.ActiveSheet.Tag
        End If

        With New 인슐린
            Dim SheetView = .getSheetView(PatientRecord, Symd, Eymd)
            ' With no sheet view, nothing is replaced and nothing is printed.
            If SheetView Is Nothing Then
                Return True
            End If

            '스프레드 만듬
            If bPrint = False Then '출력이 아니라면 
                With SheetView
                    .SheetName = strPrevSheetName
                    .Tag = prevTag
                End With
                ' The old active sheet is removed before the new one is added, so the sheet count
                ' stays the same.
                Call sprObj.Sheets.Remove(sprObj.ActiveSheet)
            Else
                ' For printing, the spread is disposed and replaced with a new FpSpread that holds
                ' only the insulin sheet.
                sprObj.Dispose()
                sprObj = New FpSpread
            End If

            Call sprObj.Sheets.Add(SheetView)
            ' On both paths the added sheet becomes the active one.
            sprObj.ActiveSheet = SheetView
        End With

        ' Layout is resumed here although this function does not suspend it itself.
        If Not sprObj Is Nothing AndAlso Not sprObj.IsDisposed Then sprObj.ResumeLayout()
        ' Runs only on the print path, on the new spread built above.
        If bPrint = True Then Call SpreadPrint(sprObj, "")


        Return True
    End Function

End Class
