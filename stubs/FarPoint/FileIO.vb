' Stand-in for FarPoint Spread (saving and opening a spread file): written from the callers in src/; not the
' vendor's code. The file is this stand-in's own XML: Open reads what Save writes.
Imports System.Xml
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread

    Partial Public Class FpSpread

        ''' <summary>Replaces the sheets with those of a file written by Save.</summary>
        Public Sub Open(fileName As String)
            Dim doc As New XmlDocument()
            doc.Load(fileName)
            Dim loaded As New List(Of SheetView)
            For Each sx As XmlElement In doc.DocumentElement.SelectNodes("sheet")
                loaded.Add(SpreadFile.ReadSheet(sx))
            Next
            Sheets.Clear()
            Sheets.AddRange(loaded.ToArray())
            ActiveSheetIndex = 0
        End Sub

        ''' <summary>Writes every sheet (cells, spans, sizes, styles, print settings) to a file that Open reads.</summary>
        Public Sub Save(fileName As String, dataOnly As Boolean)
            ' The dataOnly argument is ignored here, so styles, sizes, spans and print settings
            ' are always written along with the values. Spread's own Save writes only the data
            ' when dataOnly is True.
            Dim settings As New XmlWriterSettings With {.Indent = True}
            Using w = XmlWriter.Create(fileName, settings)
                w.WriteStartElement("spread")
                For Each sv As SheetView In Sheets
                    SpreadFile.WriteSheet(w, sv)
                Next
                w.WriteEndElement()
            End Using
        End Sub
    End Class

    Friend Module SpreadFile

        Public Sub WriteSheet(w As XmlWriter, sv As SheetView)
            w.WriteStartElement("sheet")
            w.WriteAttributeString("name", sv.SheetName)
            w.WriteAttributeString("rows", CStr(sv.RowCount))
            w.WriteAttributeString("cols", CStr(sv.ColumnCount))
            w.WriteAttributeString("frozen", CStr(sv.FrozenRowCount))
            w.WriteAttributeString("protect", CStr(sv.Protect))
            w.WriteAttributeString("colHeader", CStr(sv.ColumnHeader.Visible))
            w.WriteAttributeString("rowHeader", CStr(sv.RowHeader.Visible))
            w.WriteAttributeString("headerRows", CStr(sv.HeaderArea.RowCount))
            w.WriteAttributeString("grid", CStr(CInt(sv.HorizontalGridLine.Type)) & "," & CStr(CInt(sv.VerticalGridLine.Type)))
            Dim pi = sv.PrintInfo
            w.WriteAttributeString("print", String.Join(",", CInt(pi.Orientation), pi.Margin.Left, pi.Margin.Top, pi.Margin.Right, pi.Margin.Bottom))
            For c = 0 To sv.ColumnCount - 1
                WriteAxis(w, "col", c, sv.Data.ColList(c))
            Next
            For r = 0 To sv.RowCount - 1
                WriteAxis(w, "row", r, sv.Data.RowList(r))
            Next
            WriteCells(w, "cell", sv.Data)
            WriteCells(w, "head", sv.HeaderArea)
            For Each s In sv.Data.Spans
                w.WriteStartElement("span")
                w.WriteAttributeString("at", String.Join(",", s.Row, s.Column, s.RowCount, s.ColumnCount))
                w.WriteEndElement()
            Next
            w.WriteEndElement()
        End Sub

        Private Sub WriteAxis(w As XmlWriter, name As String, index As Integer, it As AxisItem)
            w.WriteStartElement(name)
            w.WriteAttributeString("i", CStr(index))
            If it.Size >= 0 Then w.WriteAttributeString("size", it.Size.ToString(Globalization.CultureInfo.InvariantCulture))
            If Not it.Visible Then w.WriteAttributeString("hidden", "1")
            If it.PageBreak Then w.WriteAttributeString("break", "1")
            If it.Tag IsNot Nothing Then w.WriteAttributeString("tag", Convert.ToString(it.Tag))
            If it.Label IsNot Nothing Then w.WriteAttributeString("label", it.Label)
            WriteStyle(w, it.Style)
            w.WriteEndElement()
        End Sub

        Private Sub WriteCells(w As XmlWriter, name As String, area As CellArea)
            For r = 0 To area.RowCount - 1
                For c = 0 To area.ColumnCount - 1
                    Dim cd = area.GetCell(r, c, False)
                    If cd Is Nothing Then Continue For
                    w.WriteStartElement(name)
                    w.WriteAttributeString("at", r & "," & c)
                    If cd.Value IsNot Nothing AndAlso Not TypeOf cd.Value Is DBNull Then
                        w.WriteAttributeString("type", ValueType(cd.Value))
                        w.WriteAttributeString("value", ValueText(cd.Value))
                    End If
                    If cd.Tag IsNot Nothing Then w.WriteAttributeString("tag", Convert.ToString(cd.Tag))
                    If Not String.IsNullOrEmpty(cd.Formula) Then w.WriteAttributeString("formula", cd.Formula)
                    WriteStyle(w, cd.Style)
                    w.WriteEndElement()
                Next
            Next
        End Sub

        ''' <summary>
        ''' A value that is not an image, Boolean, Integer, Double, Single, Decimal or Date is
        ''' tagged "string", so a Long, Short or Byte value comes back from Open as text. Spread's
        ''' own file keeps the value's type.
        ''' </summary>
        Private Function ValueType(v As Object) As String
            If TypeOf v Is Image Then Return "image"
            If TypeOf v Is Boolean Then Return "bool"
            If TypeOf v Is Integer Then Return "int"
            If TypeOf v Is Double OrElse TypeOf v Is Single OrElse TypeOf v Is Decimal Then Return "double"
            If TypeOf v Is Date Then Return "date"
            Return "string"
        End Function

        Private Function ValueText(v As Object) As String
            If TypeOf v Is Image Then
                Using ms As New IO.MemoryStream()
                    DirectCast(v, Image).Save(ms, Imaging.ImageFormat.Png)
                    Return Convert.ToBase64String(ms.ToArray())
                End Using
            End If
            If TypeOf v Is Date Then Return CDate(v).ToString("o")
            Return Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)
        End Function

        Private Function ParseValue(type As String, text As String) As Object
            Dim inv = Globalization.CultureInfo.InvariantCulture
            Select Case type
                Case "image" : Return Image.FromStream(New IO.MemoryStream(Convert.FromBase64String(text)))
                Case "bool" : Return Boolean.Parse(text)
                Case "int" : Return Integer.Parse(text, inv)
                Case "double" : Return Double.Parse(text, inv)
                Case "date" : Return Date.Parse(text, inv, Globalization.DateTimeStyles.RoundtripKind)
                Case Else : Return text
            End Select
        End Function

        Private Sub WriteStyle(w As XmlWriter, st As StyleData)
            If st.Font IsNot Nothing Then w.WriteAttributeString("font", st.Font.Name & "|" & st.Font.SizeInPoints.ToString(Globalization.CultureInfo.InvariantCulture) & "|" & CInt(st.Font.Style))
            If st.HAlign.HasValue Then w.WriteAttributeString("ha", CStr(CInt(st.HAlign.Value)))
            If st.VAlign.HasValue Then w.WriteAttributeString("va", CStr(CInt(st.VAlign.Value)))
            If st.Locked.HasValue Then w.WriteAttributeString("locked", CStr(st.Locked.Value))
            If Not st.BackColor.IsEmpty Then w.WriteAttributeString("back", CStr(st.BackColor.ToArgb()))
            If Not st.ForeColor.IsEmpty Then w.WriteAttributeString("fore", CStr(st.ForeColor.ToArgb()))
            If st.Border IsNot Nothing Then
                Dim b = st.Border
                w.WriteAttributeString("border", String.Join(";", {b.Left, b.Top, b.Right, b.Bottom}.Select(
                    Function(s) If(s Is Nothing, "", CInt(s.Style) & "," & s.Color.ToArgb()))))
            End If
            If st.CellType IsNot Nothing Then w.WriteAttributeString("celltype", CellTypeText(st.CellType))
        End Sub

        ''' <summary>
        ''' Only one or a few settings of each cell type are written, and the type is recreated from
        ''' them on Open. A combo box, filter bar or any other edit type comes back as a general
        ''' cell keeping only WordWrap. Check box pictures, the button's second colour and image
        ''' transparency are lost. Spread's own file keeps the cell type with its settings.
        ''' </summary>
        Private Function CellTypeText(ct As BaseCellType) As String
            Select Case True
                Case TypeOf ct Is CheckBoxCellType : Return "check|" & DirectCast(ct, CheckBoxCellType).Caption
                Case TypeOf ct Is ImageCellType : Return "image|" & CInt(DirectCast(ct, ImageCellType).Style)
                Case TypeOf ct Is ButtonCellType : Return "button|" & DirectCast(ct, ButtonCellType).Text
                Case TypeOf ct Is NumberCellType : Return "number|" & DirectCast(ct, NumberCellType).DecimalPlaces
                Case TypeOf ct Is TextCellType
                    Dim t = DirectCast(ct, TextCellType)
                    Return "text|" & t.WordWrap & "|" & t.Multiline & "|" & t.ReadOnly & "|" & t.MaxLength
                Case TypeOf ct Is RichTextCellType : Return "rich|" & DirectCast(ct, RichTextCellType).WordWrap
                Case TypeOf ct Is EditBaseCellType : Return "general|" & DirectCast(ct, EditBaseCellType).WordWrap
                Case Else : Return "general|False"
            End Select
        End Function

        Private Function ParseCellType(text As String) As BaseCellType
            Dim p = text.Split("|"c)
            Select Case p(0)
                Case "check" : Return New CheckBoxCellType With {.Caption = p(1)}
                Case "image" : Return New ImageCellType With {.Style = CType(CInt(p(1)), FarPoint.Win.RenderStyle)}
                Case "button" : Return New ButtonCellType With {.Text = p(1)}
                Case "number" : Return New NumberCellType With {.DecimalPlaces = CInt(p(1))}
                Case "text" : Return New TextCellType With {.WordWrap = CBool(p(1)), .Multiline = CBool(p(2)), .ReadOnly = CBool(p(3)), .MaxLength = CInt(p(4))}
                Case "rich" : Return New RichTextCellType With {.WordWrap = CBool(p(1))}
                Case Else : Return New GeneralCellType With {.WordWrap = CBool(p(1))}
            End Select
        End Function

        Private Sub ReadStyle(x As XmlElement, st As StyleData)
            If x.HasAttribute("font") Then
                Dim f = x.GetAttribute("font").Split("|"c)
                st.Font = New Font(f(0), Single.Parse(f(1), Globalization.CultureInfo.InvariantCulture), CType(CInt(f(2)), FontStyle))
            End If
            If x.HasAttribute("ha") Then st.HAlign = CType(CInt(x.GetAttribute("ha")), CellHorizontalAlignment)
            If x.HasAttribute("va") Then st.VAlign = CType(CInt(x.GetAttribute("va")), CellVerticalAlignment)
            If x.HasAttribute("locked") Then st.Locked = CBool(x.GetAttribute("locked"))
            If x.HasAttribute("back") Then st.BackColor = Color.FromArgb(CInt(x.GetAttribute("back")))
            If x.HasAttribute("fore") Then st.ForeColor = Color.FromArgb(CInt(x.GetAttribute("fore")))
            If x.HasAttribute("border") Then
                Dim sides = x.GetAttribute("border").Split(";"c).Select(
                    Function(s)
                        If s = "" Then Return Nothing
                        Dim q = s.Split(","c)
                        Return New FarPoint.Win.ComplexBorderSide(CType(CShort(q(0)), FarPoint.Win.ComplexBorderSideStyle), Color.FromArgb(CInt(q(1))))
                    End Function).ToArray()
                st.Border = New FarPoint.Win.ComplexBorder(sides(0), sides(1), sides(2), sides(3))
            End If
            If x.HasAttribute("celltype") Then st.CellType = ParseCellType(x.GetAttribute("celltype"))
        End Sub

        Public Function ReadSheet(sx As XmlElement) As SheetView
            Dim sv As New SheetView With {
                .SheetName = sx.GetAttribute("name"),
                .RowCount = CInt(sx.GetAttribute("rows")),
                .ColumnCount = CInt(sx.GetAttribute("cols")),
                .FrozenRowCount = CInt(sx.GetAttribute("frozen")),
                .Protect = CBool(sx.GetAttribute("protect"))}
            sv.ColumnHeader.Visible = CBool(sx.GetAttribute("colHeader"))
            sv.RowHeader.Visible = CBool(sx.GetAttribute("rowHeader"))
            sv.HeaderArea.RowCount = CInt(sx.GetAttribute("headerRows"))
            Dim grid = sx.GetAttribute("grid").Split(","c)
            sv.HorizontalGridLine = New GridLine(CType(CInt(grid(0)), GridLineType))
            sv.VerticalGridLine = New GridLine(CType(CInt(grid(1)), GridLineType))
            Dim pr = sx.GetAttribute("print").Split(","c).Select(Function(s) CInt(s)).ToArray()
            sv.PrintInfo.Orientation = CType(pr(0), PrintOrientation)
            sv.PrintInfo.Margin.Left = pr(1) : sv.PrintInfo.Margin.Top = pr(2)
            sv.PrintInfo.Margin.Right = pr(3) : sv.PrintInfo.Margin.Bottom = pr(4)
            For Each x As XmlElement In sx.ChildNodes.OfType(Of XmlElement)()
                Select Case x.Name
                    Case "col", "row"
                        Dim it = If(x.Name = "col", sv.Data.ColList, sv.Data.RowList)(CInt(x.GetAttribute("i")))
                        If x.HasAttribute("size") Then it.Size = Single.Parse(x.GetAttribute("size"), Globalization.CultureInfo.InvariantCulture)
                        it.Visible = Not x.HasAttribute("hidden")
                        it.PageBreak = x.HasAttribute("break")
                        If x.HasAttribute("tag") Then it.Tag = x.GetAttribute("tag")
                        If x.HasAttribute("label") Then it.Label = x.GetAttribute("label")
                        ReadStyle(x, it.Style)
                    Case "cell", "head"
                        Dim at = x.GetAttribute("at").Split(","c)
                        Dim cd = If(x.Name = "cell", sv.Data, sv.HeaderArea).GetCell(CInt(at(0)), CInt(at(1)), True)
                        If x.HasAttribute("type") Then cd.Value = ParseValue(x.GetAttribute("type"), x.GetAttribute("value"))
                        If x.HasAttribute("tag") Then cd.Tag = x.GetAttribute("tag")
                        If x.HasAttribute("formula") Then cd.Formula = x.GetAttribute("formula")
                        ReadStyle(x, cd.Style)
                    Case "span"
                        Dim a = x.GetAttribute("at").Split(","c).Select(Function(s) CInt(s)).ToArray()
                        sv.Data.AddSpan(a(0), a(1), a(2), a(3))
                End Select
            Next
            Return sv
        End Function
    End Module

End Namespace
