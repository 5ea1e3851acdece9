Imports pelnodexModCommon
Imports pelnodexModels
Imports FarPoint.Win.Spread
Imports pelnodexModComSpread
Imports pelnodexVarSetup
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports System.Math
Imports ConvenientLib
Imports grapeCity.Spreadsheet.Win
Imports Newtonsoft.Json

Partial Public Class clsSprDisp

    Partial Friend NotInheritable Class CcRowContext
        ''' <summary>
        ''' Shared with any copy made by the constructor below, which takes this reference
        ''' rather than a new array.
        ''' </summary>
        Public IoRecords As emrNsIOSheetRecord()
        ''' <summary>
        ''' Must be a valid index into IoRecords when FillIoRow runs; nothing here checks it.
        ''' </summary>
        Public CurrentIndex As Integer
        ''' <summary>
        ''' Supplies the sheet, the cell font and the row callback used by FillIoRow.
        ''' </summary>
        Public Render As CcBranchContext

        ''' <summary>
        ''' Copies the record array reference and index only, so the copy shares the same array.
        ''' Render stays Nothing and must be set before FillIoRow runs.
        ''' </summary>
        Public Sub New(ByVal other As CcRowContext)
            If other IsNot Nothing Then
                IoRecords = other.IoRecords
                CurrentIndex = other.CurrentIndex
            End If
        End Sub

        ''' <summary>
        ''' Writes one record across columns 7 to 48 of a row. Each start column is the previous
        ''' start plus the previous span, so time at 8 with span 2 leaves 10 for the nurse, and
        ''' the nurse span of 3 leaves 13. Moving one cell means shifting every later start
        ''' column too. Text fields such as shift, nurse, etc, fluid name and etc2 are centred
        ''' or left aligned; the numeric amounts are right aligned.
        ''' </summary>
        Friend Sub FillIoRow(ByVal rRow As Integer)
            'shift
            AddSpanSet(Render.Formatter.Spread.ActiveSheet, rRow, 7, 1, 1, IoRecords(CurrentIndex).Shift, Render.Formatter.CellFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            'ioTime
            AddSpanSet(Render.Formatter.Spread.ActiveSheet, rRow, 8, 1, 2, CStr(vbFormat(IoRecords(CurrentIndex).ioTime, "00:00")), Render.Formatter.CellFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            'nurse
            AddSpanSet(Render.Formatter.Spread.ActiveSheet, rRow, 10, 1, 3, IoRecords(CurrentIndex).Nurse, Render.Formatter.CellFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

            '앞부분 Record
            'choice call
            AddSpanSet(Render.Formatter.Spread.ActiveSheet, rRow, 13, 1, 1, IoRecords(CurrentIndex).in_index, Render.Formatter.CellFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            'diet gram
            AddSpanSet(Render.Formatter.Spread.ActiveSheet, rRow, 14, 1, 1, CStr(IoRecords(CurrentIndex).in_DietG), Render.Formatter.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            'diet cc
            AddSpanSet(Render.Formatter.Spread.ActiveSheet, rRow, 15, 1, 1, CStr(IoRecords(CurrentIndex).In_DietCC), Render.Formatter.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            'diet cal
            AddSpanSet(Render.Formatter.Spread.ActiveSheet, rRow, 16, 1, 1, CStr(IoRecords(CurrentIndex).in_DietCal), Render.Formatter.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            'Water gram
            AddSpanSet(Render.Formatter.Spread.ActiveSheet, rRow, 17, 1, 1, CStr(IoRecords(CurrentIndex).in_Water), Render.Formatter.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)

            'etc 내용
            AddSpanSet(Render.Formatter.Spread.ActiveSheet, rRow, 18, 1, 4, IoRecords(CurrentIndex).in_Etc, Render.Formatter.CellFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            'etc gram
            AddSpanSet(Render.Formatter.Spread.ActiveSheet, rRow, 22, 1, 1, CStr(IoRecords(CurrentIndex).in_EtcCc), Render.Formatter.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            'Etc cal
            AddSpanSet(Render.Formatter.Spread.ActiveSheet, rRow, 23, 1, 1, CStr(IoRecords(CurrentIndex).in_EtcCal), Render.Formatter.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)

            'fluid 내용
            AddSpanSet(Render.Formatter.Spread.ActiveSheet, rRow, 24, 1, 4, IoRecords(CurrentIndex).in_FluidName, Render.Formatter.CellFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            'fluid gram
            AddSpanSet(Render.Formatter.Spread.ActiveSheet, rRow, 28, 1, 1, CStr(IoRecords(CurrentIndex).in_FluidCc), Render.Formatter.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            'fluid cal
            AddSpanSet(Render.Formatter.Spread.ActiveSheet, rRow, 29, 1, 1, CStr(IoRecords(CurrentIndex).in_Fluid), Render.Formatter.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            'total gram
            AddSpanSet(Render.Formatter.Spread.ActiveSheet, rRow, 30, 1, 1, CStr(IoRecords(CurrentIndex).in_TotalCc), Render.Formatter.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            'total cal
            AddSpanSet(Render.Formatter.Spread.ActiveSheet, rRow, 31, 1, 1, CStr(IoRecords(CurrentIndex).in_TotalCal), Render.Formatter.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)

            '뒷부분 Record
            'Urine freq
            AddSpanSet(Render.Formatter.Spread.ActiveSheet, rRow, 32, 1, 1, CStr(IoRecords(CurrentIndex).out_UrineFreq), Render.Formatter.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            'Urine cc
            AddSpanSet(Render.Formatter.Spread.ActiveSheet, rRow, 33, 1, 1, CStr(IoRecords(CurrentIndex).out_Urine), Render.Formatter.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            'stool gram
            AddSpanSet(Render.Formatter.Spread.ActiveSheet, rRow, 34, 1, 2, CStr(IoRecords(CurrentIndex).out_Stool), Render.Formatter.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            'vomit gram
            AddSpanSet(Render.Formatter.Spread.ActiveSheet, rRow, 36, 1, 2, CStr(IoRecords(CurrentIndex).out_Vomit), Render.Formatter.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            'out Etc
            AddSpanSet(Render.Formatter.Spread.ActiveSheet, rRow, 38, 1, 2, CStr(IoRecords(CurrentIndex).out_Etc), Render.Formatter.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            'out total
            AddSpanSet(Render.Formatter.Spread.ActiveSheet, rRow, 40, 1, 2, CStr(IoRecords(CurrentIndex).out_Total), Render.Formatter.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            'etc2
            AddSpanSet(Render.Formatter.Spread.ActiveSheet, rRow, 42, 1, 4, IoRecords(CurrentIndex).Etc2, Render.Formatter.CellFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            'write
            AddSpanSet(Render.Formatter.Spread.ActiveSheet, rRow, 46, 1, 3, IoRecords(CurrentIndex).inUser, Render.Formatter.CellFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            ' Runs only after every cell of the row is written, so a handler reading the row
            ' sees the final values.
            Render.OnRowWritten.Invoke(rRow)
        End Sub
    End Class

    ''' <summary>
    ''' Writes a row of zeros for the extended layout and then reports the row through RowDone.
    ''' </summary>
    Friend NotInheritable Class DietCcBranchContext
        Public RowDone As RowAction(Of Integer)
        Public Host As NumericCellConverter

        ''' <summary>
        ''' Only RowDone is copied; Host stays Nothing and must be set before FillZeroCells
        ''' runs.
        ''' </summary>
        Public Sub New(ByVal other As DietCcBranchContext)
            If other IsNot Nothing Then
                RowDone = other.RowDone
            End If
        End Sub

        ''' <summary>
        ''' The columns match the numeric cells of FillIoRowExtended, for example 20 for water,
        ''' 25 and 26 for etc cc and cal, and 33 and 34 for the totals. All of them are single
        ''' cells.
        ''' </summary>
        Friend Sub FillZeroCells(ByVal rRow As Integer)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 14, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 15, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 16, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 20, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 25, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 26, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 31, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 32, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 33, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 34, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 35, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 37, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 38, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 39, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 40, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            ' Runs after the zeros are in place.
            RowDone.Invoke(rRow)
        End Sub
    End Class

    ''' <summary>
    ''' Writes one record in the extended layout, using the sheet, font and callback held by
    ''' ZeroRowState.
    ''' </summary>
    Friend NotInheritable Class DietCcRowContext
        Public Records As emrNsIOSheetRecord()
        Public RecordIndex As Integer
        ''' <summary>
        ''' Not copied by the constructor; it must be set before FillIoRowExtended runs.
        ''' </summary>
        Public ZeroRowState As DietCcBranchContext

        ''' <summary>
        ''' Copies the record array reference and index only, so the copy shares the same array.
        ''' </summary>
        Public Sub New(ByVal other As DietCcRowContext)
            If other IsNot Nothing Then
                Records = other.Records
                RecordIndex = other.RecordIndex
            End If
        End Sub

        ''' <summary>
        ''' This layout inserts Etc1 at columns 17 to 19, so every intake column from water
        ''' onward sits 3 columns later than in FillIoRow. Water moves from 17 to 20 and total
        ''' cal from 31 to 34. The output cells are single columns, 35 to 40, instead of the
        ''' 2-wide spans, and etc2 widens to 5 columns so that inUser still starts at 46.
        ''' </summary>
        Friend Sub FillIoRowExtended(ByVal rRow As Integer)
            'shift
            AddSpanSet(ZeroRowState.Host.Spread.ActiveSheet, rRow, 7, 1, 1, Records(RecordIndex).Shift, ZeroRowState.Host.CellFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            'ioTime
            AddSpanSet(ZeroRowState.Host.Spread.ActiveSheet, rRow, 8, 1, 2, CStr(vbFormat(Records(RecordIndex).ioTime, "00:00")), ZeroRowState.Host.CellFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            'nurse
            AddSpanSet(ZeroRowState.Host.Spread.ActiveSheet, rRow, 10, 1, 3, Records(RecordIndex).Nurse, ZeroRowState.Host.CellFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

            '앞부분 Record
            'choice call
            AddSpanSet(ZeroRowState.Host.Spread.ActiveSheet, rRow, 13, 1, 1, Records(RecordIndex).in_index, ZeroRowState.Host.CellFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            'diet gram
            AddSpanSet(ZeroRowState.Host.Spread.ActiveSheet, rRow, 14, 1, 1, CStr(Records(RecordIndex).in_DietG), ZeroRowState.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            'diet cc
            AddSpanSet(ZeroRowState.Host.Spread.ActiveSheet, rRow, 15, 1, 1, CStr(Records(RecordIndex).In_DietCC), ZeroRowState.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            'diet cal
            AddSpanSet(ZeroRowState.Host.Spread.ActiveSheet, rRow, 16, 1, 1, CStr(Records(RecordIndex).in_DietCal), ZeroRowState.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            'etc1
            AddSpanSet(ZeroRowState.Host.Spread.ActiveSheet, rRow, 17, 1, 3, Records(RecordIndex).Etc1, ZeroRowState.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            'Water gram
            AddSpanSet(ZeroRowState.Host.Spread.ActiveSheet, rRow, 20, 1, 1, CStr(Records(RecordIndex).in_Water), ZeroRowState.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)

            'etc 내용
            AddSpanSet(ZeroRowState.Host.Spread.ActiveSheet, rRow, 21, 1, 4, Records(RecordIndex).in_Etc, ZeroRowState.Host.CellFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            'etc gram
            AddSpanSet(ZeroRowState.Host.Spread.ActiveSheet, rRow, 25, 1, 1, CStr(Records(RecordIndex).in_EtcCc), ZeroRowState.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            'Etc cal
            AddSpanSet(ZeroRowState.Host.Spread.ActiveSheet, rRow, 26, 1, 1, CStr(Records(RecordIndex).in_EtcCal), ZeroRowState.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)

            'fluid 내용
            AddSpanSet(ZeroRowState.Host.Spread.ActiveSheet, rRow, 27, 1, 4, Records(RecordIndex).in_FluidName, ZeroRowState.Host.CellFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            'fluid gram
            AddSpanSet(ZeroRowState.Host.Spread.ActiveSheet, rRow, 31, 1, 1, CStr(Records(RecordIndex).in_FluidCc), ZeroRowState.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            'fluid cal
            AddSpanSet(ZeroRowState.Host.Spread.ActiveSheet, rRow, 32, 1, 1, CStr(Records(RecordIndex).in_Fluid), ZeroRowState.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            'total gram
            AddSpanSet(ZeroRowState.Host.Spread.ActiveSheet, rRow, 33, 1, 1, CStr(Records(RecordIndex).in_TotalCc), ZeroRowState.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            'total cal
            AddSpanSet(ZeroRowState.Host.Spread.ActiveSheet, rRow, 34, 1, 1, CStr(Records(RecordIndex).in_TotalCal), ZeroRowState.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)

            '뒷부분 Record
            'Urine freq
            AddSpanSet(ZeroRowState.Host.Spread.ActiveSheet, rRow, 35, 1, 1, CStr(Records(RecordIndex).out_UrineFreq), ZeroRowState.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            'Urine cc
            AddSpanSet(ZeroRowState.Host.Spread.ActiveSheet, rRow, 36, 1, 1, CStr(Records(RecordIndex).out_Urine), ZeroRowState.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            'stool gram
            AddSpanSet(ZeroRowState.Host.Spread.ActiveSheet, rRow, 37, 1, 1, CStr(Records(RecordIndex).out_Stool), ZeroRowState.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            'vomit gram
            AddSpanSet(ZeroRowState.Host.Spread.ActiveSheet, rRow, 38, 1, 1, CStr(Records(RecordIndex).out_Vomit), ZeroRowState.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            'out Etc
            AddSpanSet(ZeroRowState.Host.Spread.ActiveSheet, rRow, 39, 1, 1, CStr(Records(RecordIndex).out_Etc), ZeroRowState.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            'out total
            AddSpanSet(ZeroRowState.Host.Spread.ActiveSheet, rRow, 40, 1, 1, CStr(Records(RecordIndex).out_Total), ZeroRowState.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            'etc2
            AddSpanSet(ZeroRowState.Host.Spread.ActiveSheet, rRow, 41, 1, 5, Records(RecordIndex).Etc2, ZeroRowState.Host.CellFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            'write
            AddSpanSet(ZeroRowState.Host.Spread.ActiveSheet, rRow, 46, 1, 3, Records(RecordIndex).inUser, ZeroRowState.Host.CellFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            ' Runs only after every cell of the row is written.
            ZeroRowState.RowDone.Invoke(rRow)
        End Sub
    End Class

    ''' <summary>
    ''' Writes a row of zeros for the plain summary layout and then reports the row through
    ''' RowDone.
    ''' </summary>
    Friend NotInheritable Class PlainBranchContext
        Public RowDone As RowAction(Of Integer)
        Public Host As NumericCellConverter

        ''' <summary>
        ''' Only RowDone is copied; Host stays Nothing and must be set before
        ''' FillZeroSummaryCells runs.
        ''' </summary>
        Public Sub New(ByVal other As PlainBranchContext)
            If other IsNot Nothing Then
                RowDone = other.RowDone
            End If
        End Sub

        ''' <summary>
        ''' Writes single zero cells at 14 to 16, 21 to 22 and 27 to 32, then four 2-wide spans
        ''' starting at 33, 35, 37 and 39. For example, the span at 33 covers 33 and 34, so
        ''' together the spans fill 33 to 40.
        ''' </summary>
        Friend Sub FillZeroSummaryCells(ByVal rRow As Integer)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 14, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 15, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 16, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 21, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 22, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 27, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 28, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 29, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 30, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 31, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 32, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            ' From here each start column is 2 past the previous one, to match the span width.
            ' Changing a width means moving the later starts.
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 33, 1, 2, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 35, 1, 2, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 37, 1, 2, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 39, 1, 2, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            ' Runs after the zeros are in place.
            RowDone.Invoke(rRow)
        End Sub
    End Class

    Partial Friend NotInheritable Class IoRowSnapshot
        ''' <summary>
        ''' Shared with any copy, because the constructor takes this reference rather than a new
        ''' array.
        ''' </summary>
        Public Records As emrNsIOSheetRecord()
        Public RecordIndex As Integer
        ''' <summary>
        ''' Not copied by the constructor; a copy has no owner until one is assigned.
        ''' </summary>
        Public Owner As PlainBranchContext

        ''' <summary>
        ''' Copies the record array reference and index only.
        ''' </summary>
        Public Sub New(ByVal other As IoRowSnapshot)
            If other IsNot Nothing Then
                Records = other.Records
                RecordIndex = other.RecordIndex
            End If
        End Sub
    End Class

End Class
