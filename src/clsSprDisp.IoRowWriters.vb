' Writes intake and output sheet records, one record or one row of zeros per call, into the active
' sheet of a FarPoint spread, across four column layouts that differ in whether diet cc and diet
' kind (Etc1) columns are present. Most layouts pair a row context with a branch context: the row
' context holds the record array and an index and writes one record's cells, and the branch
' context holds the NumericCellConverter (spread and font) and the row-written callback, which the
' row writer reaches through it. Every write method ends by invoking that callback with the row
' number once all its cells are placed. The converter's four groups list each layout's numeric
' columns, and each group is the same set its layout's zero writer fills. The context classes'
' copy constructors leave the branch or converter link unset, so it must be assigned before any
' write.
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
        ''' Shared record array that is read but not changed here; FillIoRow reads only the element
        ''' at CurrentIndex, which must lie within the array bounds.
        ''' </summary>
        Public IoRecords As emrNsIOSheetRecord()
        ''' <summary>
        ''' FillIoRow does not change this, so the index must be set again from outside before each
        ''' new record is written.
        ''' </summary>
        Public CurrentIndex As Integer
        ''' <summary>
        ''' Supplies the spread, font and row callback. The constructor does not copy it, so it must
        ''' be assigned before FillIoRow, or the first member access throws.
        ''' </summary>
        Public Render As CcBranchContext

        ''' <summary>
        ''' Copies the array reference and the index, so both contexts read the same records. With
        ''' Nothing, the fields keep their defaults of Nothing and 0.
        ''' </summary>
        Public Sub New(ByVal other As CcRowContext)
            If other IsNot Nothing Then
                IoRecords = other.IoRecords
                CurrentIndex = other.CurrentIndex
            End If
        End Sub

        ''' <summary>
        ''' Writes IoRecords(CurrentIndex) into row rRow in the layout with a diet cc column and no
        ''' Etc1 column. Each text span sets where the next column starts: etc text at 18 with width
        ''' 4 covers 18 to 21, so etc cc is at 22; the fluid name covers 24 to 27, so fluid cc is at
        ''' 28; each output amount from 34 is two wide (stool 34 to 35, vomit 36 to 37). The amounts
        ''' written here are exactly the columns of ConvertNumericCellsGroupB.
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

            ' Reported only after every cell is written, so the handler sees a finished row.
            ' OnRowWritten must be set on Render.
            Render.OnRowWritten.Invoke(rRow)
        End Sub
    End Class

    ''' <summary>
    ''' Zero-row writer for the layout with both diet cc and Etc1 columns; its column set equals
    ''' ConvertNumericCellsGroupC and the amount columns of FillIoRowExtended.
    ''' </summary>
    Friend NotInheritable Class DietCcBranchContext
        ''' <summary>
        ''' Called with the row number after a zero row here, and also after each DietCcRowContext
        ''' record row.
        ''' </summary>
        Public RowDone As RowAction(Of Integer)
        ''' <summary>
        ''' Spread and font for every write of this layout. The constructor does not copy it, so it
        ''' is assigned separately.
        ''' </summary>
        Public Host As NumericCellConverter

        ''' <summary>
        ''' Copies only RowDone. With Nothing, RowDone stays Nothing and must be set before
        ''' FillZeroCells reaches its final Invoke.
        ''' </summary>
        Public Sub New(ByVal other As DietCcBranchContext)
            If other IsNot Nothing Then
                RowDone = other.RowDone
            End If
        End Sub

        ''' <summary>
        ''' Puts "0" into every one-column amount cell of the layout: 14 to 16, water at 20, etc cc
        ''' and cal at 25 to 26, and 31 to 40 for fluid, totals and outputs. Text columns 17 to 19,
        ''' 21 to 24 and 27 to 30, and columns from 41, are not touched.
        ''' </summary>
        Friend Sub FillZeroCells(ByVal rRow As Integer)
            ' The zeros are written as the string "0", so they are text until the converter turns
            ' them into numbers.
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
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 36, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 37, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 38, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 39, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 40, 1, 1, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            ' Runs after all sixteen zero cells are written.
            RowDone.Invoke(rRow)
        End Sub
    End Class

    ''' <summary>
    ''' Writes one record in the widest input layout, with diet cc at 15 and Etc1 at 17, and hands
    ''' the row to ZeroRowState's callback.
    ''' </summary>
    Friend NotInheritable Class DietCcRowContext
        ''' <summary>
        ''' Shared record array; each call reads only Records(RecordIndex).
        ''' </summary>
        Public Records As emrNsIOSheetRecord()
        ''' <summary>
        ''' FillIoRowExtended does not change this; it is set per record before each call.
        ''' </summary>
        Public RecordIndex As Integer
        ''' <summary>
        ''' Source of the spread, font and RowDone callback. The constructor does not copy it.
        ''' </summary>
        Public ZeroRowState As DietCcBranchContext

        ''' <summary>
        ''' Copies the array reference and the index only, so both contexts share the same records.
        ''' </summary>
        Public Sub New(ByVal other As DietCcRowContext)
            If other IsNot Nothing Then
                Records = other.Records
                RecordIndex = other.RecordIndex
            End If
        End Sub

        ''' <summary>
        ''' Etc1 at 17 with width 3 covers 17 to 19. Compared with FillIoRow, this moves water to 20
        ''' and every later input column three places right (etc 18 to 21, fluid name 24 to 27,
        ''' fluid cc 28 to 31, total cal 31 to 34). Outputs are single cells 35 to 40 and Etc2 is
        ''' five wide (41 to 45), so inUser still starts at 46 in both layouts.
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

            ' Uses the same callback as FillZeroCells, so record rows and zero rows of this layout
            ' reach one handler.
            ZeroRowState.RowDone.Invoke(rRow)
        End Sub
    End Class

    ''' <summary>
    ''' Zero-row writer for the layout whose numeric columns are those of ConvertNumericCellsGroupD.
    ''' </summary>
    Friend NotInheritable Class PlainBranchContext
        ''' <summary>
        ''' Called with the row number once the zeros are written.
        ''' </summary>
        Public RowDone As RowAction(Of Integer)
        ''' <summary>
        ''' Spread and font. The constructor does not copy it, so it is assigned separately.
        ''' </summary>
        Public Host As NumericCellConverter

        ''' <summary>
        ''' Copies only RowDone; the Host link must be set afterwards.
        ''' </summary>
        Public Sub New(ByVal other As PlainBranchContext)
            If other IsNot Nothing Then
                RowDone = other.RowDone
            End If
        End Sub

        ''' <summary>
        ''' Writes single zero cells at 14 to 16, 21 to 22 and 27 to 32, then two-wide cells.
        ''' Columns 17 to 20 and 23 to 26 get nothing. The last span covers 39 to 40, one column
        ''' earlier than the last span of CcBranchContext (40 to 41).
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
            ' From here each zero spans two columns, so the start columns step by 2: 33, 35, 37,
            ' 39.
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 33, 1, 2, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 35, 1, 2, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 37, 1, 2, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Host.Spread.ActiveSheet, rRow, 39, 1, 2, CStr(0), Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            ' Runs after all fifteen cells of the zero row are written.
            RowDone.Invoke(rRow)
        End Sub
    End Class

    Partial Friend NotInheritable Class IoRowSnapshot
        ''' <summary>
        ''' Shared record array, held by reference like the other contexts.
        ''' </summary>
        Public Records As emrNsIOSheetRecord()
        ''' <summary>
        ''' Index of the record this snapshot refers to.
        ''' </summary>
        Public RecordIndex As Integer
        ''' <summary>
        ''' PlainBranchContext that supplies the spread, font and callback. The constructor does not
        ''' copy it.
        ''' </summary>
        Public Owner As PlainBranchContext

        ''' <summary>
        ''' Copies the array reference and the index; with Nothing, both keep their defaults.
        ''' </summary>
        Public Sub New(ByVal other As IoRowSnapshot)
            If other IsNot Nothing Then
                Records = other.Records
                RecordIndex = other.RecordIndex
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Holds the spread and cell font of the I/O sheet and turns a written row's amount cells into
    ''' numbers, so the SUM formulas of the total row add them. Each group is the sum-table column
    ''' list of its layout in IOSheetFormDisplay_sub.
    ''' </summary>
    Friend NotInheritable Class NumericCellConverter
        ''' <summary>
        ''' Every writer in this file targets this spread's ActiveSheet, reaching it through the
        ''' converter.
        ''' </summary>
        Public Spread As FpSpread
        ''' <summary>
        ''' Font passed to every AddSpanSet call in this file.
        ''' </summary>
        Public CellFont As Font

        ''' <summary>
        ''' Unlike the context classes, this copies both fields, so the copy writes to the same
        ''' spread with the same font.
        ''' </summary>
        Public Sub New(ByVal other As NumericCellConverter)
            If other IsNot Nothing Then
                Spread = other.Spread
                CellFont = other.CellFont
            End If
        End Sub

        ''' <summary>
        ''' Replaces each listed cell's value with Val of its displayed text. For example, "120"
        ''' becomes 120 and "12.5" becomes 12.5. "3 cc" becomes 3, because Val drops spaces and
        ''' stops at the first character that is not numeric. Text with no leading number becomes 0.
        ''' Val accepts only a period as decimal point, whatever the culture. The row must be
        ''' written first, because its text is the input.
        ''' </summary>
        Private Sub ConvertNumericCells(ByVal rRow As Integer, ByVal cols As Integer())
            For Each col In cols
                Dim cell = Spread.ActiveSheet.Cells(rRow, col)
                ' Text is read before Value is replaced, so the cell ends up holding the Double
                ' that Val returns instead of the string.
                cell.Value = Val(cell.Text)
            Next
        End Sub

        ''' <summary>
        ''' Numeric columns of the DietRowContext layout, the same fifteen that DietBranchContext
        ''' zeroes. Columns 16 to 19 hold Etc1 text and are not converted.
        ''' </summary>
        Friend Sub ConvertNumericCellsGroupA(ByVal rRow As Integer)
            ConvertNumericCells(rRow, {14, 15, 20, 25, 26, 31, 32, 33, 34, 35, 36, 37, 38, 39, 40})
        End Sub

        ''' <summary>
        ''' Numeric columns of the FillIoRow layout, matching CcBranchContext.WriteEmptyRow. Only
        ''' the start of each two-wide output span (34, 36, 38, 40) is listed.
        ''' </summary>
        Friend Sub ConvertNumericCellsGroupB(ByVal rRow As Integer)
            ConvertNumericCells(rRow, {14, 15, 16, 17, 22, 23, 28, 29, 30, 31, 32, 33, 34, 36, 38, 40})
        End Sub

        ''' <summary>
        ''' Numeric columns of the FillIoRowExtended layout, matching
        ''' DietCcBranchContext.FillZeroCells. Column 16 (diet cal) is kept, and 17 to 19 (Etc1) are
        ''' skipped.
        ''' </summary>
        Friend Sub ConvertNumericCellsGroupC(ByVal rRow As Integer)
            ConvertNumericCells(rRow, {14, 15, 16, 20, 25, 26, 31, 32, 33, 34, 35, 36, 37, 38, 39, 40})
        End Sub

        ''' <summary>
        ''' Columns of PlainBranchContext.FillZeroSummaryCells; the two-wide spans appear by their
        ''' start columns 33, 35, 37 and 39.
        ''' </summary>
        Friend Sub ConvertNumericCellsGroupD(ByVal rRow As Integer)
            ConvertNumericCells(rRow, {14, 15, 16, 21, 22, 27, 28, 29, 30, 31, 32, 33, 35, 37, 39})
        End Sub
    End Class

    ''' <summary>
    ''' Writes a row of zeros for the layout with the diet kind column and then reports the row
    ''' through OnRowWritten.
    ''' </summary>
    Friend NotInheritable Class DietBranchContext
        ''' <summary>
        ''' Invoked with the row number by both WriteBlankSpans and DietRowContext.WriteIoRow.
        ''' </summary>
        Public OnRowWritten As RowAction(Of Integer)
        ''' <summary>
        ''' Spread and font. The constructor does not copy it, so it must be assigned before either
        ''' write method runs.
        ''' </summary>
        Public Formatter As NumericCellConverter

        ''' <summary>
        ''' Copies only the callback.
        ''' </summary>
        Public Sub New(ByVal other As DietBranchContext)
            If other IsNot Nothing Then
                OnRowWritten = other.OnRowWritten
            End If
        End Sub

        ''' <summary>
        ''' Zeroes, one column each, the same fifteen columns that ConvertNumericCellsGroupA
        ''' converts. In this layout column 15 is diet cal, because there is no diet cc column.
        ''' </summary>
        Friend Sub WriteBlankSpans(ByVal rRow As Integer)
            For Each col In {14, 15, 20, 25, 26, 31, 32, 33, 34, 35, 36, 37, 38, 39, 40}
                AddSpanSet(Formatter.Spread.ActiveSheet, rRow, col, 1, 1, CStr(0), Formatter.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            Next
            ' Runs after all fifteen zeros are written.
            OnRowWritten.Invoke(rRow)
        End Sub
    End Class

    ''' <summary>
    ''' Writes one record in the layout with the diet kind (Etc1) at columns 16 to 19 and no diet cc
    ''' column, so water sits at 20 as in FillIoRowExtended.
    ''' </summary>
    Friend NotInheritable Class DietRowContext
        ''' <summary>
        ''' Shared record array; WriteIoRow reads only IoRecords(CurrentIndex).
        ''' </summary>
        Public IoRecords As emrNsIOSheetRecord()
        Public CurrentIndex As Integer
        ''' <summary>
        ''' Supplies the spread, font and callback. It must be set before WriteIoRow because the
        ''' constructor does not copy it.
        ''' </summary>
        Public Writer As DietBranchContext

        ''' <summary>
        ''' Copies the array reference and the index only.
        ''' </summary>
        Public Sub New(ByVal other As DietRowContext)
            If other IsNot Nothing Then
                IoRecords = other.IoRecords
                CurrentIndex = other.CurrentIndex
            End If
        End Sub

        ''' <summary>
        ''' Builds a table with one entry per cell (start column, span width, value, horizontal
        ''' alignment) and writes the entries in order, so moving a column means editing one entry.
        ''' The widths chain the layout: Etc1 at 16 with width 4 ends at 19, so water is at 20;
        ''' in_Etc covers 21 to 24, the fluid name 27 to 30, Etc2 41 to 45, and inUser starts at 46.
        ''' </summary>
        Friend Sub WriteIoRow(ByVal rRow As Integer)
            ' The record is read once. An index outside the array throws here, before any cell is
            ' written.
            Dim r = IoRecords(CurrentIndex)
            ' Typed Object(,) so strings, numbers and alignment values can share one table; each
            ' element is passed on as an Object.
            Dim cells As Object(,) = {
                {7, 1, r.Shift, CellHorizontalAlignment.Center}, {8, 2, CStr(vbFormat(r.ioTime, "00:00")), CellHorizontalAlignment.Center},
                {10, 3, r.Nurse, CellHorizontalAlignment.Center}, {13, 1, r.in_index, CellHorizontalAlignment.Center},
                {14, 1, CStr(r.in_DietG), CellHorizontalAlignment.Right}, {15, 1, CStr(r.in_DietCal), CellHorizontalAlignment.Right},
                {16, 4, r.Etc1, CellHorizontalAlignment.Right}, {20, 1, CStr(r.in_Water), CellHorizontalAlignment.Right},
                {21, 4, r.in_Etc, CellHorizontalAlignment.Left}, {25, 1, CStr(r.in_EtcCc), CellHorizontalAlignment.Right},
                {26, 1, CStr(r.in_EtcCal), CellHorizontalAlignment.Right}, {27, 4, r.in_FluidName, CellHorizontalAlignment.Left},
                {31, 1, CStr(r.in_FluidCc), CellHorizontalAlignment.Right}, {32, 1, CStr(r.in_Fluid), CellHorizontalAlignment.Right},
                {33, 1, CStr(r.in_TotalCc), CellHorizontalAlignment.Right}, {34, 1, CStr(r.in_TotalCal), CellHorizontalAlignment.Right},
                {35, 1, CStr(r.out_UrineFreq), CellHorizontalAlignment.Right}, {36, 1, CStr(r.out_Urine), CellHorizontalAlignment.Right},
                {37, 1, CStr(r.out_Stool), CellHorizontalAlignment.Right}, {38, 1, CStr(r.out_Vomit), CellHorizontalAlignment.Right},
                {39, 1, CStr(r.out_Etc), CellHorizontalAlignment.Right}, {40, 1, CStr(r.out_Total), CellHorizontalAlignment.Right},
                {41, 5, r.Etc2, CellHorizontalAlignment.Left}, {46, 3, r.inUser, CellHorizontalAlignment.Left}}
            ' UBound(cells, 1) is the last entry index, 23 for the 24 entries; each entry has four
            ' elements in the second dimension.
            For i = 0 To UBound(cells, 1)
                ' The row count is 1 for every entry; only the column width changes from entry to
                ' entry.
                AddSpanSet(Writer.Formatter.Spread.ActiveSheet, rRow, cells(i, 0), 1, cells(i, 1), cells(i, 2), Writer.Formatter.CellFont, cells(i, 3), CellVerticalAlignment.Center)
            Next
            ' Called after all 24 cells, so this shares its handler with
            ' DietBranchContext.WriteBlankSpans.
            Writer.OnRowWritten.Invoke(rRow)
        End Sub
    End Class

    ''' <summary>
    ''' Writes a row of zeros for the layout with the diet cc column and then reports the row
    ''' through OnRowWritten. The output cells from 34 are 2-wide spans, as in FillIoRow.
    ''' </summary>
    Friend NotInheritable Class CcBranchContext
        ''' <summary>
        ''' Invoked with the row number by WriteEmptyRow, and by CcRowContext.FillIoRow through its
        ''' Render field.
        ''' </summary>
        Public OnRowWritten As RowAction(Of Integer)
        ''' <summary>
        ''' Spread and font. CcRowContext also reaches them through this field.
        ''' </summary>
        Public Formatter As NumericCellConverter

        ''' <summary>
        ''' Copies only the callback; Formatter must be set afterwards.
        ''' </summary>
        Public Sub New(ByVal other As CcBranchContext)
            If other IsNot Nothing Then
                OnRowWritten = other.OnRowWritten
            End If
        End Sub

        ''' <summary>
        ''' Writes twelve single zero cells and then four two-wide ones. Together the two loops
        ''' cover exactly the columns of ConvertNumericCellsGroupB.
        ''' </summary>
        Friend Sub WriteEmptyRow(ByVal rRow As Integer)
            For Each col In {14, 15, 16, 17, 22, 23, 28, 29, 30, 31, 32, 33}
                AddSpanSet(Formatter.Spread.ActiveSheet, rRow, col, 1, 1, CStr(0), Formatter.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            Next
            ' The start columns step by 2 because each span covers its start column and the next
            ' one; for example, 34 covers 34 and 35.
            For Each col In {34, 36, 38, 40}
                AddSpanSet(Formatter.Spread.ActiveSheet, rRow, col, 1, 2, CStr(0), Formatter.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            Next
            ' Runs after all sixteen zero cells are written.
            OnRowWritten.Invoke(rRow)
        End Sub
    End Class

End Class
