' Stand-in for the company library pelnodexChPrint (also named cspChPrint): written from the callers in src/.
' SprPrintController builds the print sheets of two forms (operation record, dialysis result) from their records.
Imports FarPoint.Win.Spread
Imports pelnodexModCommon

Namespace pelnodexChPrint.SPrint.Controller

    Public Enum eSprPrint
        Tooskuk
        수술기록OP
    End Enum

    Public Class SprPrintController

        Private ReadOnly _kind As eSprPrint
        Private ReadOnly _sheets As New List(Of SheetView)

        Public ReadOnly Property AddValues As SprPrintValues
        Public ReadOnly Property toosuk As SprPrintValues

        Public Sub New(kind As eSprPrint)
            _kind = kind
            AddValues = New SprPrintValues(Me)
            toosuk = AddValues
        End Sub

        ''' <summary>The sheets built so far.</summary>
        Public Function GetSheets() As SheetView()
            Return _sheets.ToArray()
        End Function

        ''' <summary>Adds a sheet: a title row, then one "label | value" row per item.</summary>
        Friend Sub AddSheet(title As String, items As List(Of KeyValuePair(Of String, String)))
            Dim sv As New SheetView With {.SheetName = title}
            sv.ColumnCount = 2
            sv.RowCount = items.Count + 1
            sv.Columns(0).Width = 160
            sv.Columns(1).Width = 480
            sv.Cells(0, 0).Value = title
            sv.Cells(0, 0).Font = New Font("맑은 고딕", 14, FontStyle.Bold)
            sv.AddSpanCell(0, 0, 1, 2)
            For i As Integer = 0 To items.Count - 1
                sv.Cells(i + 1, 0).Value = items(i).Key
                sv.Cells(i + 1, 1).Value = items(i).Value
            Next
            _sheets.Add(sv)
        End Sub

    End Class

    Public Class SprPrintValues

        Private ReadOnly _owner As SprPrintController

        Friend Sub New(owner As SprPrintController)
            _owner = owner
        End Sub

        Private Shared Function Pair(k As String, v As String) As KeyValuePair(Of String, String)
            Return New KeyValuePair(Of String, String)(k, If(v, ""))
        End Function

        ''' <summary>The operation record sheet.</summary>
        Public Sub 수술기록OPRecord(op As OperationModel, os As OperationSubModel)
            _owner.AddSheet("수술기록(OP Record)", New List(Of KeyValuePair(Of String, String)) From {
                Pair("차트번호", op.chart), Pair("수술일자", modCommon.sFormat(op.ymd, "0000-00-00")),
                Pair("진료과", modCommon.jinchalMyungSeek(op.jinchal, op.ymd, "")),
                Pair("집도의", modCommon.doctorNameSeek(op.jinchal, op.ymd)),
                Pair("수술명", os.opname)})
        End Sub

        ''' <summary>The dialysis result sheet: the header values and the record's stored values.</summary>
        Public Sub SetPirntData(ymd As String, chart As String, saup As String, suname As String, sex As String, age As String,
                                jinchal As String, weibgu As String, yuhyung As String, record As TooRecord)
            Dim items As New List(Of KeyValuePair(Of String, String)) From {
                Pair("검사일자", modCommon.sFormat(ymd, "0000-00-00")), Pair("차트번호", chart), Pair("수진자명", suname),
                Pair("성별/나이", sex & "/" & age), Pair("담당의", modCommon.doctorNameSeek(jinchal, ymd))}
            If record IsNot Nothing AndAlso Trim(record.Data & "") <> "" Then
                For Each p In Newtonsoft.Json.Linq.JObject.Parse(record.Data).Properties()
                    items.Add(Pair(p.Name, p.Value.ToString()))
                Next
            End If
            _owner.AddSheet("투석실 검사결과", items)
        End Sub

    End Class

End Namespace
