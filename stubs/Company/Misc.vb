' Stand-in for the company library pelnodexModCommon (also named cspModCommon/rsModCommon): written from the callers in src/.
' This part: the viewer catalogue, per-computer settings and small helpers.
Imports System.IO
Imports System.Xml.Linq

Namespace pelnodexModCommon

    Public Class EmrViewerModel
        Public cat As String
        Public code As String
        Public name As String
        Public gubun As String
    End Class

    ''' <summary>The record kinds the viewer offers (index/code as the list loaders use them) and the
    ''' names of the index categories.</summary>
    Public Class EmrViewerData

        Private Shared ReadOnly Catalogue As String() = {
            "기본|01|00|초진차트", "기본|01|01|진료기록지", "기본|01|02|경과기록지", "기본|01|03|의사지시기록",
            "기본|01|12|한방경과기록지", "기본|01|13|한방의사지시기록", "기본|01|20|Transfer Note(입원)", "기본|01|04|PRN",
            "기본|01|05|협진기록지",
            "병동기록지|02|01|간호기록지(입원)", "병동기록지|02|01_2|간호기록지(외래)", "병동기록지|02|02|투약주사기록지",
            "병동기록지|02|03|바이탈사인지", "병동기록지|02|04|간호및처치기록지", "병동기록지|02|05|임상관찰기록지",
            "병동기록지|02|06|I/O Sheet", "병동기록지|02|07|인슐린", "병동기록지|02|21|입퇴원간호기록지",
            "병동기록지|02|22|입퇴원기록지", "병동기록지|02|23|간원서", "병동기록지|02|24|간호력(정신과)",
            "병동기록지|02|25|외출외박신청서", "병동기록지|02|RR|격리강박기록지", "병동기록지|02|50|DRG점검표",
            "병동기록지|02|51|환자평가표", "병동기록지|02|52|폐렴점검표", "병동기록지|02|53|패혈증점검표", "병동기록지|02|54|체내출혈점검표",
            "기본|03|10|약국처리기록", "기본|03|16|탕제실처리기록", "기본|03|17|한방첩약", "기본|03|20|주사실처리기록",
            "기본|03|30|검사실처리기록", "기본|03|36|한방검사실처리기록", "기본|03|40|물리치료실처리기록",
            "기본|03|41|물리치료경과기록", "기본|03|46|한방물리치료실처리기록", "기본|03|50|방사선처리기록",
            "기본|03|90|방사선판독기록", "기본|03|60|투석실 검사결과", "기본|03|70|검안실(기초 및 정밀 검사)",
            "기본|03|71|검안실(수술 검사)", "기본|03|72|검안실(ARK)", "기본|03|79|검안실(SMILE OP Records)",
            "기본|03|80|영양실처리기록", "기본|03|81|치료식영양관리", "기본|03|100|수술경과기록", "기본|03|101|수술기록(OP Record)",
            "공통서식|07|10|낙상위험도평가도구", "공통서식|07|102|낙상위험도평가도구(보바스)", "공통서식|07|11|낙상사고발생보고서",
            "공통서식|07|20|욕창위험도평가도구", "공통서식|07|202|욕창위험도평가도구v2", "공통서식|07|30|영양불량선별도구",
            "공통서식|07|40|MMSE", "공통서식|07|401|MMSE2", "공통서식|07|50|GDS", "공통서식|07|60|CDR", "공통서식|07|70|중증도 판정도구",
            "정신과기록지|06|NN001|개인정신치료Ⅰ", "정신과기록지|06|NN002|개인정신치료Ⅱ", "정신과기록지|06|NN003|개인정신치료Ⅲ",
            "정신과기록지|06|NN004|개인정신치료Ⅳ", "정신과기록지|06|NN005|개인정신치료Ⅴ"}

        Public Shared Function GetList() As List(Of EmrViewerModel)
            Return Catalogue.Select(Function(s)
                                        Dim p = s.Split("|"c)
                                        Return New EmrViewerModel With {.gubun = p(0), .cat = p(1), .code = p(2), .name = p(3)}
                                    End Function).ToList()
        End Function

        ''' <summary>The label of an index category (a scanned EMR form is "스캔서식").</summary>
        Public Shared Function IndexToString(index As String, isScan As Boolean) As String
            If isScan Then Return "스캔서식"
            Select Case Trim(index & "")
                Case "01" : Return "진료기록"
                Case "02" : Return "병동기록"
                Case "03" : Return "지원부서기록"
                Case "04" : Return "제증명"
                Case "05" : Return "EMR서식"
                Case "06" : Return "정신과기록지"
                Case "07" : Return "공통서식"
                Case "90" : Return "Tablet이미지서식"
                Case "99" : Return "모바일이미지차트"
            End Select
            Return index
        End Function

    End Class

    ''' <summary>Values kept per computer and user (an XML file under the local application data folder)
    ''' that survive a restart; a missing key gives Nothing/Default(T).</summary>
    Public Class SettingsBase(Of T)

        Private Shared ReadOnly Property FilePath As String
            Get
                Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "garviLin", "settings.xml")
            End Get
        End Property

        Private Shared Function Load() As XElement
            If File.Exists(FilePath) Then Return XElement.Load(FilePath)
            Return New XElement("settings")
        End Function

        Public Shared Function GetValue(key As String) As T
            Dim e = Load().Elements("setting").FirstOrDefault(Function(x) CStr(x.Attribute("key")) = key)
            ' A missing or cleared String reads as "", as callers hand it straight to parsers.
            If e Is Nothing OrElse e.Attribute("null") IsNot Nothing Then Return If(GetType(T) Is GetType(String), CType(CObj(""), T), Nothing)
            Return CType(Convert.ChangeType(e.Value, If(Nullable.GetUnderlyingType(GetType(T)), GetType(T)), Globalization.CultureInfo.InvariantCulture), T)
        End Function

        Public Shared Sub SetValue(key As String, value As T)
            Dim root = Load()
            root.Elements("setting").Where(Function(x) CStr(x.Attribute("key")) = key).Remove()
            Dim e As New XElement("setting", New XAttribute("key", key))
            If value Is Nothing Then
                e.Add(New XAttribute("null", "1"))
            Else
                e.Value = Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)
            End If
            root.Add(e)
            Directory.CreateDirectory(Path.GetDirectoryName(FilePath))
            root.Save(FilePath)
        End Sub

    End Class

    Public Class DateUtils
        ''' <summary>The first day of each month from s's month to e's month.</summary>
        Public Shared Iterator Function LoopMonthRange(s As Date, e As Date) As IEnumerable(Of Date)
            Dim m As New Date(s.Year, s.Month, 1)
            While m <= e
                Yield m
                m = m.AddMonths(1)
            End While
        End Function
    End Class

    Public Class CsScreen
        ''' <summary>Centres form on a screen other than the parent's (the parent's screen when there is one only).</summary>
        Public Shared Sub SetLocation_AnotherMonitor(parent As Form, form As Form)
            Dim current As Screen = If(parent Is Nothing, Screen.PrimaryScreen, Screen.FromControl(parent))
            Dim target As Screen = If(Screen.AllScreens.FirstOrDefault(Function(s) Not s.Equals(current)), current)
            Dim wa As Rectangle = target.WorkingArea
            form.StartPosition = FormStartPosition.Manual
            form.Location = New Point(wa.Left + Math.Max(0, (wa.Width - form.Width) \ 2), wa.Top + Math.Max(0, (wa.Height - form.Height) \ 2))
        End Sub
    End Class

    Public Class CsString
        ''' <summary>Splits text into lines no wider than width pixels in font (at line breaks and as needed).</summary>
        Public Shared Function SplitWidth(text As String, font As Font, width As Integer) As List(Of String)
            Dim lines As New List(Of String)
            For Each para In (text & "").Replace(vbCrLf, vbLf).Split(ChrW(10))
                Dim line As String = ""
                For Each ch As Char In para
                    If line <> "" AndAlso TextRenderer.MeasureText(line & ch, font, Size.Empty, TextFormatFlags.NoPadding).Width > width Then
                        lines.Add(line)
                        line = ""
                    End If
                    line &= ch
                Next
                lines.Add(line)
            Next
            Return lines
        End Function
    End Class

    Public Class EMR인증
        Public Class JyGubun
            ''' <summary>The kind label of a treatment line: gubun's name in baselist (group 진료구분), else gubun.</summary>
            Public Shared Function GetText(gubun As String, unused As Object, hCode As String, mCode As String, ysCode As String) As String
                Dim name As String = modCommon.CodeMyungSeek("진료구분", gubun)
                Return If(name = "", gubun, name)
            End Function
        End Class
    End Class

End Namespace
