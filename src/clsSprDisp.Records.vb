' Fills rows of a FarPoint Spread sheet from medical-record data and declares the record
' structures that carry that data between the sheet and the rest of clsSprDisp. Small helper
' classes each hold references taken from a copy constructor and expose one narrow operation:
' laying an intake/output record across a row, testing forms against key fields, loading drug
' orders into a form's list, growing a sheet by one row, writing reference-note rows, and drawing
' row borders. Data moves by structure copies, but lists, arrays and images inside those
' structures are references, so every copy shares them. Several copy constructors leave a field
' unset (Context in JinryoOrderLoader, SheetContext and ChamgoRowsWriter, Owner in FormState), and
' that field must be assigned before LoadOrders, AppendRow or WriteRows runs.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports pelnodexModCommon
Imports pelnodexModComSpread.modComSpread
Imports garviLin.modEMRStructure
Imports FarPoint.Win
Imports FarPoint.Win.Spread

Partial Public Class clsSprDisp

    Partial Friend NotInheritable Class IoRowSnapshot

        ''' <summary>
        ''' Lays the record at RecordIndex across one row, from column 7 through column 48, then
        ''' reports the row through Owner.RowDone. Each call's start column plus its fifth argument
        ''' gives the next call's start column (7+1=8, 8+2=10, 10+3=13, 13+1=14, and so on up to
        ''' 41+5=46 and 46+3=49), so widening one cell means shifting every later start.
        ''' </summary>
        Friend Sub WriteRow(rRow As Integer)
            ' Shift, time, nurse and index are centred, free-text fields are left-aligned, and
            ' numeric fields converted with CStr are right-aligned. A Double of 0 becomes "0"
            ' under CStr, so a zero value shows as 0 rather than as a blank cell.
            AddSpanSet(Owner.Host.Spread.ActiveSheet, rRow, 7, 1, 1, Records(RecordIndex).Shift, Owner.Host.CellFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' The time string is passed to vbFormat with the pattern "00:00", and CStr turns the
            ' result into a String whatever type vbFormat returns.
            AddSpanSet(Owner.Host.Spread.ActiveSheet, rRow, 8, 1, 2, CStr(modEMRManagement.vbFormat(Records(RecordIndex).ioTime, "00:00")), Owner.Host.CellFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(Owner.Host.Spread.ActiveSheet, rRow, 10, 1, 3, Records(RecordIndex).Nurse, Owner.Host.CellFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(Owner.Host.Spread.ActiveSheet, rRow, 13, 1, 1, Records(RecordIndex).in_index, Owner.Host.CellFont, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(Owner.Host.Spread.ActiveSheet, rRow, 14, 1, 1, CStr(Records(RecordIndex).in_DietG), Owner.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Owner.Host.Spread.ActiveSheet, rRow, 15, 1, 1, CStr(Records(RecordIndex).in_DietCal), Owner.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Owner.Host.Spread.ActiveSheet, rRow, 16, 1, 1, CStr(Records(RecordIndex).in_Water), Owner.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Owner.Host.Spread.ActiveSheet, rRow, 17, 1, 4, Records(RecordIndex).in_Etc, Owner.Host.CellFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(Owner.Host.Spread.ActiveSheet, rRow, 21, 1, 1, CStr(Records(RecordIndex).in_EtcCc), Owner.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Owner.Host.Spread.ActiveSheet, rRow, 22, 1, 1, CStr(Records(RecordIndex).in_EtcCal), Owner.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Owner.Host.Spread.ActiveSheet, rRow, 23, 1, 4, Records(RecordIndex).in_FluidName, Owner.Host.CellFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(Owner.Host.Spread.ActiveSheet, rRow, 27, 1, 1, CStr(Records(RecordIndex).in_FluidCc), Owner.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Owner.Host.Spread.ActiveSheet, rRow, 28, 1, 1, CStr(Records(RecordIndex).in_Fluid), Owner.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Owner.Host.Spread.ActiveSheet, rRow, 29, 1, 1, CStr(Records(RecordIndex).in_TotalCc), Owner.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Owner.Host.Spread.ActiveSheet, rRow, 30, 1, 1, CStr(Records(RecordIndex).in_TotalCal), Owner.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Owner.Host.Spread.ActiveSheet, rRow, 31, 1, 1, CStr(Records(RecordIndex).out_UrineFreq), Owner.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Owner.Host.Spread.ActiveSheet, rRow, 32, 1, 1, CStr(Records(RecordIndex).out_Urine), Owner.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Owner.Host.Spread.ActiveSheet, rRow, 33, 1, 2, CStr(Records(RecordIndex).out_Stool), Owner.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Owner.Host.Spread.ActiveSheet, rRow, 35, 1, 2, CStr(Records(RecordIndex).out_Vomit), Owner.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Owner.Host.Spread.ActiveSheet, rRow, 37, 1, 2, CStr(Records(RecordIndex).out_Etc), Owner.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Owner.Host.Spread.ActiveSheet, rRow, 39, 1, 2, CStr(Records(RecordIndex).out_Total), Owner.Host.CellFont, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(Owner.Host.Spread.ActiveSheet, rRow, 41, 1, 5, Records(RecordIndex).Etc2, Owner.Host.CellFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            AddSpanSet(Owner.Host.Spread.ActiveSheet, rRow, 46, 1, 3, Records(RecordIndex).inUser, Owner.Host.CellFont, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            ' The callback runs only after all 23 cells of the row are set, so a listener that
            ' reads the row sees it complete.
            Owner.RowDone.Invoke(rRow)
        End Sub
    End Class

    ''' <summary>
    ''' Holds one list record and tests chart entries against it. MatchesAuto takes one argument and
    ''' returns Boolean, so it can serve as a predicate for List.Find or FindAll.
    ''' </summary>
    Friend NotInheritable Class ChartSelectionState
        Public ListRecord As emrListRecord

        ''' <summary>
        ''' Built from Nothing, the state keeps ListRecord at its default value, so New(Nothing)
        ''' gives an empty state.
        ''' </summary>
        Public Sub New(other As ChartSelectionState)
            If other IsNot Nothing Then
                ListRecord = other.ListRecord
            End If
        End Sub

        ''' <summary>
        ''' Auto alone decides the match: two entries with equal Auto match even when every other
        ''' field differs.
        ''' </summary>
        Friend Function MatchesAuto(x As ChartInfo) As Boolean
            Return x.Auto = ListRecord.Auto
        End Function
    End Class

    ''' <summary>
    ''' Fills the drug-order list of one form in Context.Forms from stored orders, using Record as a
    ''' template. The copy constructor copies Form, Record and Index2 but not Context, so Context
    ''' must be assigned before LoadOrders finds any order.
    ''' </summary>
    Friend NotInheritable Class JinryoOrderLoader
        Public Form As EMRJinryoForm
        Public Record As emrJinryoRecord
        ''' <summary>
        ''' Index into Context.Forms that selects the form whose ListejR receives the loaded orders.
        ''' It must be a valid position in that list.
        ''' </summary>
        Public Index2 As Integer
        Public Context As JinryoContext

        Public Sub New(other As JinryoOrderLoader)
            If other IsNot Nothing Then
                Form = other.Form
                Record = other.Record
                Index2 = other.Index2
            End If
        End Sub

        ''' <summary>
        ''' Compares the four key fields Ymd, Weibgu, Yuhyung and Jinchal. Chart is not compared, so
        ''' forms from different charts that share these four values also match.
        ''' </summary>
        Friend Function MatchesForm(s As EMRJinryoForm) As Boolean
            Return s.Ymd = Form.Ymd AndAlso s.Weibgu = Form.Weibgu AndAlso s.Yuhyung = Form.Yuhyung AndAlso s.Jinchal = Form.Jinchal
        End Function

        Friend Sub LoadOrders()
            ' Asks OdrData for orders with or_gubun 'D', the form's chart and date, and or_dc
            ' other than '1', sorted by or_dup. Each value is escaped before it goes inside
            ' quotes: backslashes are doubled first, then single quotes, so a'b becomes a''b. A
            ' Nothing chart or date becomes an empty string.
            Dim orders As List(Of OdrModel) = OdrData.GetList("*", String.Format("AND or_gubun = 'D' AND or_chart = '{0}' AND or_ymd = '{1}' AND or_dc <> '1' ORDER BY or_dup", If(Form.Chart, "").Replace("\", "\\").Replace("'", "''"), If(Form.Ymd, "").Replace("\", "\\").Replace("'", "''")))
            If orders.Count > 0 Then
                ' Record is a Structure, so each Add stores a copy that holds that order's values,
                ' and the Record field ends up holding the last order. Fields the loop never sets,
                ' such as Seq, jyAuto or Gu, carry whatever Record held before into every entry
                ' that is added.
                For Each m As OdrModel In orders
                    Record.isPrn = True
                    Record.ysCode = m.code
                    ' yCode is looked up from the order code and the form's date, with
                    ' Context.UseLatestCode passed through to modEMRManagement.yCodeSeek.
                    Record.yCode = modEMRManagement.yCodeSeek(Record.ysCode, Form.Ymd, Context.UseLatestCode)
                    Record.ysName = m.myung
                    Record.Ilto = m.ilto
                    Record.Haesu = m.haesu
                    Record.Chongto = m.chongto
                    Record.Yongbup = m.yongbup
                    Record.chamgo = m.chamgo
                    ' Forms(Index2) returns a copy of the form structure, but the copy's ListejR
                    ' refers to the same List object, so the Add is seen by everyone who holds
                    ' Context.Forms. If that form's ListejR is Nothing, this line throws.
                    Context.Forms(Index2).ListejR.Add(Record)
                Next
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Shares one setting and the form list among loaders. The copy constructor copies the Forms
    ''' reference, so both contexts then work on one list.
    ''' </summary>
    Friend NotInheritable Class JinryoContext
        Public UseLatestCode As Boolean
        Public Forms As List(Of EMRJinryoForm)

        Public Sub New(other As JinryoContext)
            If other IsNot Nothing Then
                UseLatestCode = other.UseLatestCode
                Forms = other.Forms
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Matches forms against a reference-note record on the same four-field key that
    ''' JinryoOrderLoader.MatchesForm uses, with the values taken from the note record instead of
    ''' from a form.
    ''' </summary>
    Friend NotInheritable Class ChamgoMatcher
        Public Record As emrChamgoRecord

        Public Sub New(other As ChamgoMatcher)
            If other IsNot Nothing Then
                Record = other.Record
            End If
        End Sub

        Friend Function MatchesForm(s As EMRJinryoForm) As Boolean
            Return s.Ymd = Record.Ymd AndAlso s.Weibgu = Record.Weibgu AndAlso s.Yuhyung = Record.Yuhyung AndAlso s.Jinchal = Record.Jinchal
        End Function
    End Class

    ''' <summary>
    ''' Tests forms against a diagnosis record. MatchesKey and MatchesKeyCopy compare the same three
    ''' fields and return the same result, and MatchesFullKey adds Jinchal.
    ''' </summary>
    Friend NotInheritable Class SkFormMatcher
        Public Record As emrSkRecord

        Public Sub New(other As SkFormMatcher)
            If other IsNot Nothing Then
                Record = other.Record
            End If
        End Sub

        Friend Function MatchesKey(s As EMRJinryoForm) As Boolean
            Return s.Ymd = Record.Ymd AndAlso s.Weibgu = Record.Weibgu AndAlso s.Yuhyung = Record.Yuhyung
        End Function

        Friend Function MatchesKeyCopy(s As EMRJinryoForm) As Boolean
            Return s.Ymd = Record.Ymd AndAlso s.Weibgu = Record.Weibgu AndAlso s.Yuhyung = Record.Yuhyung
        End Function

        ''' <summary>
        ''' For example, a form that has the record's Ymd, Weibgu and Yuhyung but a different
        ''' Jinchal passes MatchesKey and fails here.
        ''' </summary>
        Friend Function MatchesFullKey(s As EMRJinryoForm) As Boolean
            Return s.Ymd = Record.Ymd AndAlso s.Weibgu = Record.Weibgu AndAlso s.Yuhyung = Record.Yuhyung AndAlso s.Jinchal = Record.Jinchal
        End Function
    End Class

    ''' <summary>
    ''' Pairs the sheet that grows with the FormState whose RowIndex tracks the current row. The
    ''' copy constructor copies only Sheet, so Context must be assigned before AppendRow.
    ''' </summary>
    Friend NotInheritable Class SheetContext
        Public Sheet As SheetView
        Public Context As FormState

        Public Sub New(other As SheetContext)
            If other IsNot Nothing Then
                Sheet = other.Sheet
            End If
        End Sub

        ''' <summary>
        ''' Adds one row at the end and points Context.RowIndex at it: with RowCount 5, RowCount
        ''' becomes 6 and RowIndex becomes 5. Sheet here and Context.Sheet are separate fields, and
        ''' writers that use RowIndex on Context.Sheet need both to name the same sheet.
        ''' </summary>
        Friend Sub AppendRow()
            Sheet.RowCount += 1
            Context.RowIndex = Sheet.RowCount - 1
        End Sub
    End Class

    ''' <summary>
    ''' Carries the current write position, the form being rendered, its target sheet, and the
    ''' owning clsSprDisp whose txtCell the note writer applies.
    ''' </summary>
    Friend NotInheritable Class FormState
        Public RowIndex As Integer
        Public Form As EMRJinryoForm
        Public Sheet As SheetView
        Public Owner As clsSprDisp

        ''' <summary>
        ''' The copy leaves Owner unset. ChamgoRowsWriter reads Owner.txtCell, so Owner must
        ''' be assigned before rows are written.
        ''' </summary>
        Public Sub New(other As FormState)
            If other IsNot Nothing Then
                RowIndex = other.RowIndex
                Form = other.Form
                Sheet = other.Sheet
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Writes one row per reference note of the current form that satisfies a caller-supplied
    ''' predicate. The constructor copies Refresh2 but not Context, so Context must be assigned
    ''' before WriteRows.
    ''' </summary>
    Friend NotInheritable Class ChamgoRowsWriter
        Public Refresh2 As VoidCallback
        Public Context As SheetContext

        Public Sub New(other As ChamgoRowsWriter)
            If other IsNot Nothing Then
                Refresh2 = other.Refresh2
            End If
        End Sub

        Friend Sub WriteRows(cb As Predicate(Of emrChamgoRecord))
            ' FindAll returns a new list, and ?. yields Nothing when the form has no ListecR, so
            ' the check that follows covers both a missing list and a list with no matches.
            Dim records As List(Of emrChamgoRecord) = Context.Context.Form.ListecR?.FindAll(cb)
            If records IsNot Nothing AndAlso records.Any() Then
                For Each m As emrChamgoRecord In records
                    ' Refresh2 runs before each note is written. The row used is whatever
                    ' Context.Context.RowIndex holds after Refresh2 returns, because this method
                    ' never changes RowIndex itself.
                    Refresh2.Invoke()
                    ' m is a copy of the stored structure, so the trimmed text affects only what
                    ' is shown, not the record in ListecR. Trailing CR, LF and space characters
                    ' are removed, so "note" followed by CR, LF and a space shows as "note", and a
                    ' Nothing note stays Nothing.
                    m.Chamgo = m.Chamgo?.TrimEnd(ControlChars.Cr, ControlChars.Lf, " "c)
                    ' The code starts at column 1 with a fifth argument of 8, and the note starts
                    ' at column 9 (1+8) with 40. Both are written with Nothing as the font and are
                    ' top-aligned.
                    AddSpanSet(Context.Context.Sheet, Context.Context.RowIndex, 1, 1, 8, m.spCode, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Top)
                    AddSpanSet(Context.Context.Sheet, Context.Context.RowIndex, 9, 1, 40, m.Chamgo, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Top)
                    ' Text is written through FormState.Sheet, while the cell type and the row
                    ' height go through SheetContext.Sheet. Both must be the same sheet for these
                    ' settings to reach the written cells, and Owner must be set or this line
                    ' throws.
                    Context.Sheet.Cells(Context.Context.RowIndex, 9).CellType = Context.Context.Owner.txtCell
                    ' The cell type is set first, and the row is then measured and given its
                    ' preferred height plus ten percent: a preferred height of 20 becomes 22.
                    Context.Sheet.Rows(Context.Context.RowIndex).Height = CSng(Context.Sheet.GetPreferredRowHeight(Context.Context.RowIndex) * 1.1)
                Next
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Holds a Spread control and a row index, and draws borders on selected cells of that row on
    ''' the active sheet.
    ''' </summary>
    Friend NotInheritable Class DisplayState
        Public Spread As FpSpread
        Public Row As Integer

        Public Sub New(other As DisplayState)
            If other IsNot Nothing Then
                Spread = other.Spread
                Row = other.Row
            End If
        End Sub

        Friend Sub ApplyBorders()
            ' Ten columns each get a border on the single cell (Row, col). Columns 1 and 49 get
            ' black, and the other eight get light gray (RGB 211, 211, 211). Column 49 is the
            ' first column past WriteRow's last span (46+3). Every call uses the same style, with
            ' the first of the four flags set.
            Dim columns As Integer() = New Integer() {1, 6, 12, 14, 17, 32, 34, 41, 46, 49}
            For Each col As Integer In columns
                Dim lineColor As Color
                If col = 1 OrElse col = 49 Then
                    lineColor = Color.Black
                Else
                    lineColor = Color.FromArgb(211, 211, 211)
                End If
                BorderSet(Spread.ActiveSheet, Row, col, Row, col, New ComplexBorderSide(CType(6, ComplexBorderSideStyle), lineColor), True, False, False, False)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' String-only entry type for the eblR array of EMRFoodManagementRecord.
    ''' </summary>
    Private Structure EMRBesikListRecord
        Public Chk As String
        Public Gubun As String
        Public bName As String
        Public oTime As String
        Public bGubun As String
        Public bbName As String
        Public Calory As String
        Public Memo As String
    End Structure

    ''' <summary>
    ''' Each y-prefixed check, user, date and memo field has an oy-prefixed counterpart, and
    ''' yChanged is an Integer kept beside them. eblR is an array, so copies of this structure share
    ''' the same array.
    ''' </summary>
    Private Structure EMRFoodManagementRecord
        Public Auto As Double
        Public Saup As String
        Public Chart As String
        Public Ymd As String
        Public yCheck As String
        Public yUser As String
        Public yDate As String
        Public yMemo As String
        Public oyCheck As String
        Public oyUser As String
        Public oyDate As String
        Public oyMemo As String
        Public yChanged As Integer

        Public eblR() As EMRBesikListRecord
    End Structure

    ''' <summary>
    ''' Ymd, Weibgu, Yuhyung and Jinchal form the key that the matcher classes compare. As a
    ''' Structure it is copied on assignment, but ListejR, ListecR, ListesR and DocSign are
    ''' references that every copy shares, and LoadOrders relies on this when it adds through
    ''' Context.Forms(Index2).
    ''' </summary>
    Friend Structure EMRJinryoForm

        Public Chart As String
        Public Ymd As String
        Public Weibgu As String
        Public Yuhyung As String
        Public Jinchal As String
        Public Chojae As String
        Public Kwamok As String
        Public writeDate As String
        Public DocSign() As Byte
        Public BaseGumsa As String

        Public KwamokName As String
        Public YuhyungName As String
        Public ChojaeName As String
        Public SaupKiho As String
        Public SaupKihoName As String
        Public JungNo As String
        Public DocName As String
        Public DocMeonheo As String

        ''' <summary>
        ''' These lists may be Nothing. WriteRows guards ListecR with ?., while LoadOrders adds to
        ''' ListejR without a check.
        ''' </summary>
        Public ListejR As List(Of emrJinryoRecord)
        Public ListecR As List(Of emrChamgoRecord)
        Public ListesR As List(Of emrSkRecord)

    End Structure

    ''' <summary>
    ''' inSignImage is a reference, so copies of this structure share one Image object.
    ''' </summary>
    Public Structure FirstChartRecord
        Public Auto As Double
        Public Saup As String

        Public Chart As String
        Public fYmd As String
        Public Time As String
        Public Yuhyung As String
        Public Weibgu As String
        Public Suname As String
        Public Jinchal As String
        Public Age As String
        Public Sex As String
        Public CC As String
        Public PI As String
        Public PHx As String
        Public SHx As String
        Public FHx As String
        Public ROS As String

        Public Plan As String
        Public SE As String
        Public LAB As String
        Public DIAG As String

        Public inSignImage As Image

    End Structure

    Public Structure emrBreportRecord
        Public Ymd As String
        Public Weibgu As String
        Public WeibName As String
        Public BalhangYmd As String
        Public ysCode As String
        Public ysName As String
        Public Num As String
        Public Result As String
        Public Jinchal As String
        Public JinchalName As String
        Public docName As String
    End Structure

    ''' <summary>
    ''' ChamgoMatcher matches Ymd, Weibgu, Yuhyung and Jinchal, and WriteRows puts spCode and Chamgo
    ''' on the sheet. Seq here is an Integer, while emrSkRecord.Seq is a String.
    ''' </summary>
    Public Structure emrChamgoRecord
        Public Chart As String
        Public Ymd As String
        Public Weibgu As String
        Public Yuhyung As String
        Public Jinchal As String
        Public Seq As Integer
        Public Chamgo As String
        Public spCode As String
        Public ChGubun As String
        Public Dup As Integer
    End Structure

    Public Structure emrConsultRecord
        Public Saup As String
        Public Ymd As String
        Public toJinchal As String
        Public fromJinchal As String
        Public Request As String
        Public Consult As String
        Public Kwamok As String
        Public fromDoctorName As String
        Public fromKwaMyung As String
        Public toDoctorName As String
        Public toKwaMyung As String
    End Structure

    Public Structure emrInsRecord
        Public ibYmd As String

        Public Marry As String
        Public Edu As String

        Public Ibkyung As String
        Public Ibtahos As String

        Public Webufilm As String

        Public Ibbang As String
        Public Balymd As String

        Public Jujung As String
        Public Tuyak As String
        Public Tuyakjong As String
        Public Kwa As String

        Public Family As String
        Public Familykwa As String

        Public Allergy As String
        Public AllergyMyung As String

        Public Besul As String
        Public Besulbojo As String
        Public Lastbesul As String

        Public Benyo As String
        Public Benyofr As String

        Public Sleep As String
        Public Sleepbojo As String

        Public Sikdan As String
        Public Sikdanymd As String

        Public Drink As String
        Public Drinksu As String

        Public Smoke As String
        Public Smokesu As String

        Public Hyulab As String
        Public Mekbak As String
        Public Hohb As String
        Public Cheon As String
        Public Height As String
        Public Weight As String
        Public Youngyang As String
        Public Usik As String
        Public Sojang As String
        Public Sojangkita As String
        Public Hojang As String
        Public Hojangkita As String
        Public Mabi As String
        Public Hbumwi As String
        Public Bogigu As String
        Public Bogigukita As String
        Public Yokchang As String
        Public Yokchangbu As String
        Public Yokchangc As String
        Public Anjun As String
        Public Anjunkita As String
        Public Etc1 As String
        Public Altext As String
        Public Mabitext As String

    End Structure

    ''' <summary>
    ''' LoadOrders fills isPrn, ysCode, yCode, ysName, Ilto, Haesu, Chongto, Yongbup and chamgo.
    ''' Every other field keeps whatever the template Record held.
    ''' </summary>
    Public Structure emrJinryoRecord
        Public jyAuto As Integer
        Public Seq As Integer
        Public ysCode As String
        Public yCode As String
        Public ysName As String
        Public Gu As String
        Public Wecode As String
        Public Ilto As Double
        Public Haesu As Integer
        Public Chongto As Integer
        Public Yongbup As String
        Public yongbupName As String
        Public hyCode1 As String
        Public hyCode2 As String
        Public hyCode3 As String
        Public hyName1 As String
        Public hyName2 As String
        Public hyName3 As String
        Public hyNames As String
        Public chamgo As String
        Public isPrn As Boolean
        Public er As String

        Public gubun As String
        Public hCode As String
        Public mCode As String

    End Structure
    Public Structure emrJiwonCodeListRecord
        Public gdAuto As Integer
        ''' <summary>
        ''' Date is a Visual Basic keyword, so the field name is bracketed here and is still read as
        ''' .Date.
        ''' </summary>
        Public [Date] As String
        Public WardType As String
        Public CheckFlag As String
        Public CancelFlag As String

        Public Ymd As String
        Public Weibgu As String
        Public WeibName As String
        Public Jinchal As String
        Public JinchalName As String
        Public Kwamok As String
        Public KwamokName As String

        Public chAuto As Double
        Public jrAuto As Double
        Public jyAuto As Double
        Public Chk As String
        Public Dc As String
        Public ysCode As String
        Public ysMyung As String
        Public subCode As String
        Public subMyung As String
        Public Ilto As Double
        Public Haesu As Integer
        Public Chongto As Integer
        Public Hyang As String
        Public pHaesu As Integer

        Public Yongbup As String
        Public yongbupName As String
        Public Sutak As String
        Public SutakName As String
        Public saveChk As String
        Public Values As String
        Public Jungsang As String
        Public abNormal As String
        Public Yoyangkiho As String
        Public yoyangName As String
        Public mCodeGubun As String

        Public acDate As String

        Public opDate As String
        Public reDate As String


        ''' <summary>
        ''' Durations are kept as separate whole-number term, minute and second fields, one set for
        ''' the op prefix and one for the re prefix.
        ''' </summary>
        Public opTerm As Integer
        Public opMin As Integer
        Public opSec As Integer
        Public reTerm As Integer
        Public reMin As Integer
        Public reSec As Integer

    End Structure

    Public Structure emrMdRecord
        'EMRRMD의 Master Data
        Public Hcode As String
        Public Ymd As String
        Public Yscode As String
        Public Etc1 As String
        Public Yongbup As String
        Public Chamgo As String
        Public ilto As Double

        ''' <summary>
        ''' Chk, User and Time are independent arrays, and nothing in the structure keeps them the
        ''' same length.
        ''' </summary>
        Public Chk() As String
        Public User() As String
        Public Time() As String
    End Structure

    ''' <summary>
    ''' WriteRow reads this structure's fields from Shift through inUser. Auto, Ymd, In_DietCC and
    ''' Etc1 are not placed on the sheet by WriteRow.
    ''' </summary>
    Public Structure emrNsIOSheetRecord
        Public Auto As Double

        Public Ymd As String
        Public Shift As String
        Public ioTime As String
        Public Nurse As String

        Public in_index As String
        Public in_DietG As Double
        Public In_DietCC As Double
        Public in_DietCal As Double
        Public in_Water As Double
        Public in_Etc As String
        Public in_EtcCc As Double
        Public in_EtcCal As Double
        Public in_FluidName As String
        Public in_FluidCc As Double
        Public in_Fluid As Double
        Public in_TotalCc As Double
        Public in_TotalCal As Double

        ''' <summary>
        ''' out_UrineFreq is an Integer count, while the other out_ values are Doubles. CStr of a
        ''' whole Double such as 350.0 gives "350".
        ''' </summary>
        Public out_UrineFreq As Integer
        Public out_Urine As Double
        Public out_Stool As Double
        Public out_Vomit As Double
        Public out_Etc As Double
        Public out_Total As Double

        Public Etc1 As String
        Public Etc2 As String
        Public inUser As String
    End Structure

    Public Structure emrNsnhRecord
        Public Gyungro As String
        Public GyungroText As String
        Public Bohoja As String
        Public BohojaText As String
        Public Occupation As String
        Public Background As String
        Public Religion As String
        Public Hobby As String
        Public Married As String
        Public Riches As String
        Public Sleep As String
        Public Intake As String
        Public Outtake As String
        Public Likes As String
        Public Kita As String
        Public Bp As String
        Public Temperature As String
        Public Pulse As String
        Public Weight As String
        Public Height As String
        Public Cause As String
        Public sGigan As String
        Public eGigan As String
        Public OutTreat As String
        Public InHospital As String
        Public InCount As String
        Public Yoyang As String
        Public YoCount As String
        Public HSk As String
        Public Skmyung As String
        Public Diathesis As String
        Public DiathesisText As String
        Public FamilyHis As String
        Public FamilyHisText As String
        Public ForeCharacter As String
        Public FamilyRelation As String
        Public Sanitation As String
        Public SanitationText As String
        Public Conduct As String
        Public ConductText As String
        Public Posture As String
        Public PostureText As String
        Public Emotion As String
        Public EmotionText As String
        Public Friendship As String
        Public FriendshipText As String
        Public Purpose As String
        Public PurposeText As String
        Public Delution As String
        Public DelutionText As String
        Public Auditory As String
        Public AuditoryText As String
        Public Recognize As String
        Public RecognizeText As String
        Public Actuality As String
        Public ActualityText As String
        Public Prognosis As String
        Public PrognosisText As String
        Public Protector As String
        Public ProtectorText As String
        Public SkRecognize As String
        Public SkRecognizeText As String
        Public Future As String
        Public InCheck() As String
        Public Acheck() As String
        Public Bcheck() As String
        Public Ccheck() As String
        Public Dcheck() As String
        Public Echeck() As String
        Public BohojaSign As String
        Public Nurse As String
    End Structure

    ''' <summary>
    ''' Repeated readings are kept as String arrays, while the CPR, oxygen, intubation and EKG
    ''' fields each hold one String.
    ''' </summary>
    Public Structure emrNtprRecord
        Public Ymd As String
        Public ibTerm As Integer

        Public bpHigh() As String
        Public bpLow() As String
        Public Pulse() As String
        Public Respire() As String
        Public Temperature() As String
        Public vsTime() As String
        Public GlucoseTime() As String
        Public Glucose() As String
        Public InsulinTime() As String
        Public Insulin() As String
        Public nInsulin() As String
        Public Oral() As String
        Public Parenteral() As String
        Public TotalIntake() As String
        Public Urine() As String
        Public Stool() As String
        Public StoolTimes() As String
        Public Drainage() As String
        Public TotalOutput() As String
        Public Fluid() As String
        Public Mixed() As String
        Public Breakfirst() As String
        Public Lunch() As String
        Public Dinner() As String
        Public Tube() As String
        Public TubeFeeding() As String
        Public EROrder() As String
        Public NurseSign() As String
        Public CPRStart As String
        Public CPREnd As String
        Public Oxygen As String
        Public Oxygen1 As String
        Public Oxygen2 As String
        Public Oxygen3 As String
        Public OxygenKeep As String
        Public OxygenOut As String
        Public ArtificialKeep As String
        Public ArtificialOut As String
        Public TIntubation As String
        Public EKGStart As String
        Public EKGEnd As String
        Public EKGspo2 As String
        Public LIntubation1 As String
        Public CIntubation1 As String
        Public Foley1 As String
    End Structure

    Public Structure emrNtpsRecord
        Public Ymd As String

        Public Section As String
        Public SectionName As String
        Public Code As String
        Public Myung As String
        Public Check As String
        Public cTime As String
        Public Etc1 As Double

        Public Shift As String
        Public Username As String
        Public Nurse As String

        Public Menu As String
        Public MenuCheck As String
    End Structure

    Public Structure emrNurseRecord
        Public TblName As String

        Public Chart As String
        Public Ymd As String
        Public Suname As String
        Public Sex As String
        Public Age As String
        Public bsCode As String

        Public Ibymd As String
        Public Symd As String
        Public Eymd As String
        Public Pymd As String

        Public nsTime As String
        Public Neyong1 As String
        Public Neyong2 As String

        Public Nurse As String
        Public Username As String

        Public signFile() As Byte
    End Structure

    Public Structure emrPhysicalTherapyRecord
        Public GdWeibgu As String
        Public GdChamgo As String
        Public GdcUserName As String
        Public ChYmd As String
        Public ChChk As String
        Public ChValues As String
        Public Chilto As Double
        Public ChHaesu As String
        Public ChMyung As String
        Public ChmCodeGubun As String
        Public ChSebuGubun As String
        Public ChOpUser As String
        Public PlChk As String
        Public PlopUser As String
        Public PlopSign() As Byte
        Public PlsTime As String
        Public PleTime As String

    End Structure

    Public Structure emrPrnRecord
        Public Ymd As String
        Public EYmd As String
        Public Code As String
        Public Myung As String
        Public ilto As Double
        Public haesu As Integer
        Public Chongto As Integer
        Public Yongbup As String
        Public YongbupName As String
        Public Chamgo As String
        Public OneDose As String
        Public Interval As String
        Public MaxHaesu As String

    End Structure

    Public Structure emrProgressRecord

        Public gubunName As String
        Public Saup As String
        Public Weibgu As String
        Public weibName As String
        Public Chart As String
        Public Yuhyung As String
        Public yuhyungName As String
        Public Jinchal As String
        Public jinchalName As String
        Public Ymd As String
        Public Suname As String
        Public Sex As String
        Public Age As String
        Public progTime As String
        Public Progress As String
        Public docName As String
        Public USERNAME As String
        Public uName As String

        ''' <summary>
        ''' signFile is an array, so copies of this structure share the same bytes.
        ''' </summary>
        Public signFile() As Byte
        Public isUserSign As Boolean

    End Structure

    Public Structure emrPtProgressRecord

        Public chAuto As Long

        Public Ymd As String
        Public Weibgu As String
        Public WeibName As String
        Public Progress As String
        Public ysCode As String
        Public ysMyung As String
        ''' <summary>
        ''' Operator is a Visual Basic keyword, so the field name is bracketed.
        ''' </summary>
        Public [operator] As String
        Public operName As String
        Public signFile() As Byte

    End Structure

    ''' <summary>
    ''' SkFormMatcher compares Ymd, Weibgu and Yuhyung, plus Jinchal in MatchesFullKey. Chart is
    ''' never compared.
    ''' </summary>
    Public Structure emrSkRecord
        Public Chart As String
        Public Ymd As String
        Public Weibgu As String
        Public Yuhyung As String
        Public Jinchal As String
        Public Seq As String
        Public skCode As String
        Public skName As String
        Public Part As String
        Public Kwamok As String
        Public kwamokName As String
        Public Sanghae As String
        Public vCode As String
        Public Ju As String
    End Structure


    ''' <summary>
    ''' Skcode, Skmyung, Sucode and Sumyung are arrays, and every other field holds one String.
    ''' </summary>
    Public Structure emrSsaadRecord
        Public Jaeib As String
        Public Yuhyung As String
        Public IbYmd As String
        Public Teymd As String
        Public Ilsu As String
        Public Junymd1 As String
        Public Junjin1 As String
        Public Junymd2 As String
        Public Junjin2 As String
        Public Juso As String
        Public Boname As String
        Public Bojuso As String
        Public Botel As String
        Public Skcode() As String
        Public Skmyung() As String
        Public Sucode() As String
        Public Sumyung() As String
        Public Recov As String
        Public Impro As String
        Public Notimpro As String
        Public Nottrea As String
        Public Disagain As String
        Public Dismori As String
        Public Infehos As String
        Public Post As String
        Public Infeadmi As String
        Public Under48 As String
        Public Over48 As String
        Public Neon As String
        Public Mater As String
        Public Within As String
        Public Anest As String
        Public Autopsy As String
        Public After As String
        Public Yesno As String
        Public Folymd As String
        Public Recymd As String
        Public Staff As String
        Public Rra As String
    End Structure

End Class
