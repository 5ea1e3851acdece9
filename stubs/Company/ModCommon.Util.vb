' Stand-in for the company library pelnodexModCommon (also named cspModCommon/rsModCommon): written from the callers in src/.
' This part: messages, formatting, binary/image helpers, screen helpers and plug-in creation.
Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Reflection
Imports DevComponents.DotNetBar.Controls
Imports FarPoint.Win.Spread

Namespace pelnodexModCommon

    Partial Public Module modCommon

        ''' <summary>Shows a message box; iconKind 1 = information, 2 = question, 3 = warning, 4 = error.</summary>
        Public Function Msg(text As String, Optional buttons As MessageBoxButtons = MessageBoxButtons.OK, Optional iconKind As Integer = 1, Optional caption As String = "") As DialogResult
            Dim icon As MessageBoxIcon
            Select Case iconKind
                Case 2 : icon = MessageBoxIcon.Question
                Case 3 : icon = MessageBoxIcon.Warning
                Case 4 : icon = MessageBoxIcon.Error
                Case Else : icon = MessageBoxIcon.Information
            End Select
            ' MsgBoxStyle values (vbInformation ...) carry their button bits in the low nibble.
            Return MessageBox.Show(text, If(caption, ""), CType(CInt(buttons) And &HF, MessageBoxButtons), icon)
        End Function

        ''' <summary>Lets the UI process its messages for about ms milliseconds.</summary>
        Public Sub DoEvents(ms As Integer)
            Dim until As Date = Date.Now.AddMilliseconds(ms)
            Do
                Application.DoEvents()
                If Date.Now >= until Then Exit Do
                Threading.Thread.Sleep(1)
            Loop
        End Sub

        ''' <summary>Formats a digit string by a mask of 0s, e.g. sFormat("20240105", "0000-00-00") = "2024-01-05".
        ''' An empty value gives ""; a mask of only 0s zero-pads.</summary>
        Public Function sFormat(value As String, mask As String) As String
            Dim v As String = Trim(value & "")
            If v = "" Then Return ""
            If mask.Replace("0", "") = "" Then Return v.PadLeft(mask.Length, "0"c)
            Dim sb As New Text.StringBuilder
            Dim i As Integer = 0
            For Each c As Char In mask
                If c = "0"c Then
                    If i >= v.Length Then Exit For
                    sb.Append(v(i)) : i += 1
                Else
                    If i >= v.Length Then Exit For
                    sb.Append(c)
                End If
            Next
            Return sb.ToString()
        End Function

        ''' <summary>Reads yyyyMMdd, yyyyMMddHHmm(ss) or any date text; otherwise gives defaultValue.</summary>
        Public Function getDate(value As String, defaultValue As Date) As Date
            Dim v As String = Trim(value & "")
            Dim d As Date
            For Each f In New String() {"yyyyMMddHHmmss", "yyyyMMddHHmm", "yyyyMMdd"}
                If v.Length = f.Length AndAlso Date.TryParseExact(v, f, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Return d
            Next
            If Date.TryParse(v, d) Then Return d
            Return defaultValue
        End Function

        ''' <summary>Age in full years on ymd for a yyyyMMdd birthday, as text ("" if unknown).</summary>
        Public Function AgeCalculate(ymd As String, birthday As String) As String
            Dim d As Date = getDate(ymd, Date.MinValue), b As Date = getDate(birthday, Date.MinValue)
            If d = Date.MinValue OrElse b = Date.MinValue Then Return ""
            Dim age As Integer = d.Year - b.Year
            If d.Month < b.Month OrElse (d.Month = b.Month AndAlso d.Day < b.Day) Then age -= 1
            Return CStr(age)
        End Function

        ''' <summary>Age on ymd from a resident number (yyMMdd + gender digit: 1/2/5/6 = 1900s, 3/4/7/8 = 2000s, 9/0 = 1800s).</summary>
        Public Function NaiGaesan(ymd As String, jumin As String) As String
            Dim j As String = Replace(Trim(jumin & ""), "-", "") & ""
            If j.Length < 7 Then Return ""
            Dim century As String
            Select Case j(6)
                Case "3"c, "4"c, "7"c, "8"c : century = "20"
                Case "9"c, "0"c : century = "18"
                Case Else : century = "19"
            End Select
            Return AgeCalculate(ymd, century & j.Substring(0, 6))
        End Function

        Public Function Clamp(value As Integer, min As Integer, max As Integer) As Integer
            Return Math.Max(min, Math.Min(max, value))
        End Function

        ''' <summary>yyyyMMdd as yyyy-MM-dd.</summary>
        Public Function Dtrim(ymd As String) As String
            Return sFormat(ymd, "0000-00-00")
        End Function

        ''' <summary>Item i of a list or array, or Nothing when out of range.</summary>
        Public Function [get](Of T)(items As IList(Of T), index As Integer) As T
            If items Is Nothing OrElse index < 0 OrElse index >= items.Count Then Return Nothing
            Return items(index)
        End Function

        ''' <summary>A colour from "a,r,g,b", "r,g,b", an ARGB integer or a colour name.</summary>
        Public Function ColorFromArgb_Str(value As String) As Color
            Dim v As String = Trim(value & "")
            If v = "" Then Return Color.Empty
            Dim parts = v.Split(","c)
            If parts.Length = 4 Then Return Color.FromArgb(CInt(parts(0)), CInt(parts(1)), CInt(parts(2)), CInt(parts(3)))
            If parts.Length = 3 Then Return Color.FromArgb(CInt(parts(0)), CInt(parts(1)), CInt(parts(2)))
            If IsNumeric(v) Then Return Color.FromArgb(CInt(CLng(v) - If(CLng(v) > Integer.MaxValue, &H100000000L, 0L)))
            Return Color.FromName(v)
        End Function

        ''' <summary>The i-th (0-based) part of text split by "|" (the whole text when there is no such part and i = 0).</summary>
        Public Function GetStr(text As String, index As Integer) As String
            Dim parts = (text & "").Split("|"c)
            Return If(index < parts.Length, parts(index), "")
        End Function

        ''' <summary>Escapes a value for a quoted SQL string literal.</summary>
        Public Function SqlString(value As String) As String
            Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
        End Function

        ''' <summary>The first value of the selected csCombo item.</summary>
        Public Function SelectValue(combo As ComboBoxEx) As String
            Return csCombo.SelectedValue(combo, 0)
        End Function

        Public Function Bytes_To_Hex(bytes As Byte()) As String
            If bytes Is Nothing Then Return ""
            Return BitConverter.ToString(bytes).Replace("-", "")
        End Function

        Public Function Hex_To_Bytes(hex As String) As Byte()
            Dim h As String = Trim(hex & "")
            If h.StartsWith("0x", StringComparison.OrdinalIgnoreCase) Then h = h.Substring(2)
            Dim bytes(h.Length \ 2 - 1) As Byte
            For i As Integer = 0 To bytes.Length - 1
                bytes(i) = Convert.ToByte(h.Substring(i * 2, 2), 16)
            Next
            Return bytes
        End Function

        ''' <summary>An image from its file bytes; Nothing for empty or unreadable data.</summary>
        Public Function ImgLoad(bytes As Byte()) As Image
            If bytes Is Nothing OrElse bytes.Length = 0 Then Return Nothing
            Try
                Using ms As New MemoryStream(bytes)
                    Using img As Image = Image.FromStream(ms)
                        Return New Bitmap(img)
                    End Using
                End Using
            Catch ex As ArgumentException
                Return Nothing
            End Try
        End Function

        ''' <summary>A blob column's bytes as UTF-8 text (a string value as it is).</summary>
        Public Function Blob_To_Str(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If TypeOf value Is Byte() Then Return Text.Encoding.UTF8.GetString(DirectCast(value, Byte()))
            Return value.ToString()
        End Function

        ''' <summary>GZip-decompresses bytes.</summary>
        Public Function DecompressByte_FromByte(bytes As Byte()) As Byte()
            Return ConvenientLib.Compressions.Utils.GZipUtils.Decompress(bytes)
        End Function

        ''' <summary>A select-list item giving column under alias. Encrypted values are not decoded here
        ''' (the hospital's key is not part of this program); DecryptValue passes plain values through.</summary>
        Public Function Decryptsql(column As String, [alias] As String) As String
            Return column & " AS " & [alias]
        End Function

        ''' <summary>The value when its encryption type says plain ("" or "0"); "" for an encrypted value,
        ''' which cannot be decoded without the hospital's key.</summary>
        Public Function DecryptValue(value As String, encType As String) As String
            If Trim(encType & "") = "" OrElse Trim(encType) = "0" Then Return value
            Return ""
        End Function

        ''' <summary>The IPv4 address of a computer by name ("" if it cannot be resolved).</summary>
        Public Function ComputerIPSeek(computer As String) As String
            Try
                For Each a As IPAddress In Dns.GetHostAddresses(computer)
                    If a.AddressFamily = Net.Sockets.AddressFamily.InterNetwork Then Return a.ToString()
                Next
            Catch ex As Net.Sockets.SocketException
            End Try
            Return ""
        End Function

        ''' <summary>Whether a form of this name is open (brought to front if so).</summary>
        Public Function FormActing(formName As String) As Boolean
            For Each f As Form In Application.OpenForms
                If String.Equals(f.Name, formName, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(f.GetType().Name, formName, StringComparison.OrdinalIgnoreCase) Then
                    f.Activate()
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>Restores the form's bounds and state and its split controls' sizes from entries "name|x|y|w|h".</summary>
        Public Sub ControlsSize_Load(frm As Form, sizes As Specialized.StringCollection)
            If sizes Is Nothing Then Return
            For Each s As String In sizes
                Dim p = s.Split("|"c)
                If p.Length < 5 Then Continue For
                If p(0) = frm.Name Then
                    frm.WindowState = FormWindowState.Normal
                    frm.SetBounds(CInt(p(1)), CInt(p(2)), CInt(p(3)), CInt(p(4)))
                    If p.Length > 5 AndAlso p(5) = CStr(CInt(FormWindowState.Maximized)) Then frm.WindowState = FormWindowState.Maximized
                Else
                    Dim found = frm.Controls.Find(p(0), True)
                    If found.Length > 0 AndAlso found(0).Dock <> DockStyle.Fill Then found(0).Size = New Size(CInt(p(3)), CInt(p(4)))
                End If
            Next
        End Sub

        ''' <summary>Writes the form's bounds/state and its docked controls' sizes into sizes (cleared first).</summary>
        Public Sub ControlsSize_MakeCollection(frm As Form, ByRef sizes As Specialized.StringCollection)
            If sizes Is Nothing Then sizes = New Specialized.StringCollection
            sizes.Clear()
            Dim b As Rectangle = If(frm.WindowState = FormWindowState.Normal, frm.Bounds, frm.RestoreBounds)
            sizes.Add(String.Join("|", frm.Name, b.X, b.Y, b.Width, b.Height, CInt(frm.WindowState)))
            AddControlSizes(frm, sizes)
        End Sub

        Private Sub AddControlSizes(parent As Control, sizes As Specialized.StringCollection)
            For Each c As Control In parent.Controls
                If c.Name <> "" AndAlso c.Dock <> DockStyle.None AndAlso c.Dock <> DockStyle.Fill Then
                    sizes.Add(String.Join("|", c.Name, c.Left, c.Top, c.Width, c.Height))
                End If
                AddControlSizes(c, sizes)
            Next
        End Sub

        ''' <summary>Asks for a text and moves to the next row (after the active one) whose cell in column contains it.</summary>
        Public Sub SprSearchShow(spread As FpSpread, sheetIndex As Integer, column As Integer, caption As Object)
            Dim sv As SheetView = spread.Sheets(sheetIndex)
            Dim find As String = InputBox("찾을 내용을 입력하세요.", If(caption Is Nothing OrElse caption.ToString() = "0", "검색", caption.ToString()))
            If find = "" OrElse sv.RowCount = 0 Then Return
            For n As Integer = 1 To sv.RowCount
                Dim r As Integer = (sv.ActiveRowIndex + n) Mod sv.RowCount
                If (sv.Cells(r, column).Text & "").Contains(find) Then
                    sv.ActiveRowIndex = r
                    sv.ActiveColumnIndex = column
                    spread.Invalidate()
                    Return
                End If
            Next
            Msg("찾는 내용이 없습니다.", MessageBoxButtons.OK, 1, "")
        End Sub

        ''' <summary>Creates a plug-in class by name: "cspX.dll"/"rsX.dll"/"pelnodexX.dll" + class -> pelnodexX.class
        ''' in this assembly (no file is loaded).</summary>
        Public Function DllReflection(dll As String, className As String) As Object
            Dim ns As String = Path.GetFileNameWithoutExtension(dll)
            For Each prefix In New String() {"pelnodex", "csp", "rs"}
                If ns.StartsWith(prefix, StringComparison.OrdinalIgnoreCase) Then
                    ns = "pelnodex" & ns.Substring(prefix.Length)
                    Exit For
                End If
            Next
            Dim t As Type = GetType(modCommon).Assembly.GetType(ns & "." & className, False, True)
            If t Is Nothing Then Throw New TypeLoadException(dll & ": " & className & " not found")
            Return Activator.CreateInstance(t)
        End Function

        ''' <summary>References to other products' classes.</summary>
        Public Class Ref
            ''' <summary>The DRG plug-in (keyword search over nursing records).</summary>
            Public Shared ReadOnly Property PelnodexDRG As Object
                Get
                    Return DllReflection("pelnodexDRG.dll", "clsDRG")
                End Get
            End Property
        End Class

    End Module

End Namespace
