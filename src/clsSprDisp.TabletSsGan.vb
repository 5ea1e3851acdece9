' Formats phone numbers for display and draws a patient's request form onto a spreadsheet control
' from one stored database row. ssGanFormDisplay queries the ssgan table for the current patient's
' chart and date, fills an emrssGanRecord with the three text fields, then hands it to
' ssGanFormDisplay_sub, which lays out a fixed 43-row printable form. When no spread is passed in,
' one is built with SpreadMake before drawing and sent to SpreadPrint afterwards.
' TabletImageDisplay is separate and places a stored tablet image at the top-left cell.
Option Strict Off
Option Explicit On
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread
Imports pelnodexModels.modEMRStructure
Imports ConvenientLib
Imports ConvenientLib.dbHandler
Imports MySql.Data.MySqlClient
Partial Public Class clsSprDisp
    ''' <summary>
    ''' Picks a mask from the prefix and length, then lets Format restore the leading zero that Val
    ''' drops; for example "0212345678" is 10 digits starting "02", so it takes the four-digit
    ''' middle mask and becomes 02-1234-5678.
    ''' </summary>
    Public Function TelDisplay(ByVal Tel As String) As String
        If Left(Tel, 2) = "01" Then
            If Len(Tel) = 10 Then
                TelDisplay = Format(Val(Tel), "000-000-0000")
            Else
                TelDisplay = Format(Val(Tel), "000-0000-0000")
            End If
        ElseIf Left(Tel, 2) = "02" Then
            If Len(Tel) = 9 Then
                TelDisplay = Format(Val(Tel), "00-000-0000")
            Else
                TelDisplay = Format(Val(Tel), "00-0000-0000")
            End If
        ElseIf Left(Tel, 1) = "0" Then
            If Len(Tel) = 10 Then
                TelDisplay = Format(Val(Tel), "000-000-0000")
            Else
                TelDisplay = Format(Val(Tel), "000-0000-0000")
            End If
        Else
            ' Numbers with no leading zero are treated as local numbers of 7 or 8 digits; any
            ' other length is returned unchanged.
            If Len(Tel) = 7 Then
                TelDisplay = Format(Val(Tel), "000-0000")
            ElseIf Len(Tel) = 8 Then
                TelDisplay = Format(Val(Tel), "0000-0000")
            Else
                TelDisplay = Tel
            End If
        End If
    End Function
    Friend Sub TabletImageDisplay(ByVal sprObj As FpSpread, ByVal oelR As emrListRecord)
        ' Seq is used as a 1-based position, so Seq 1 reads the first entry of Autos.
        Dim ImageFileName = TabletImageData.GetImageByAuto(oelR.Autos(oelR.Seq - 1))
        ScanImageInsert(ImageFileName, 0, 0, sprObj, sprObj.ActiveSheetIndex, True)
    End Sub
    Private Shared Function EscapeGanSqlText(ByVal value As String) As String
        ' A null value becomes an empty string before escaping, so every caller can embed the
        ' result inside single quotes.
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function
    Public Function ssGanFormDisplay(ByVal sprObj As FpSpread, ByVal Ymd As String, ByVal Yuhyung As String, Optional ByVal Jinchal As String = "") As Boolean
        Dim sql As String, IDt As DataTable, IDr As DataRow
        Dim GanR As emrssGanRecord
        Dim bNewSpread As Boolean
        sql = " SELECT gan_sang, gan_kyung, gan_iya FROM ssgan "
        sql = sql & vbLf & " WHERE gan_chart = '" & EscapeGanSqlText(PatientRecord.Chart) & "' "
        sql = sql & vbLf & " AND gan_ymd = '" & EscapeGanSqlText(Ymd) & "' "
        ' An empty Yuhyung or Jinchal means that column is not filtered at all.
        If Yuhyung <> "" Then
            sql = sql & String.Format(" AND gan_yuhyung = '{0}' ", EscapeGanSqlText(Yuhyung))
        End If
        If Jinchal <> "" Then
            sql = sql & String.Format(" AND gan_jinchal = '{0}' ", EscapeGanSqlText(Jinchal))
        End If
        sql = sql & vbLf & " AND gan_check = '1' "
        IDt = My_SELECT(DbConnection, sql, WSREC.DBDir)
        ' With no matching row the function returns False before any spread is created or drawn.
        If IDt.Rows.Count = 0 Then
            IDt.Dispose()
            IDt = Nothing
            ssGanFormDisplay = False
            Exit Function
        End If
        bNewSpread = sprObj Is Nothing
        If bNewSpread Then
            Call SpreadMake(sprObj)
        End If
        ' Only the first returned row is used when several match.
        IDr = IDt.Rows(0)
        GanR = New emrssGanRecord
        GanR.Jumin = wjJuminSeek(PatientRecord.Chart, "")
        ' Appending "" turns a DBNull column into an empty string before Trim.
        GanR.Sang = Trim(IDr.Item("gan_sang") & "")
        GanR.Kyung = Trim(IDr.Item("gan_kyung") & "")
        GanR.Message = Trim(IDr.Item("gan_iya") & "")
        IDt.Dispose()
        IDt = Nothing
        Call ssGanFormDisplay_sub(sprObj, GanR)
        ' Only a spread created here is printed; a spread passed in by the caller is just drawn
        ' on.
        If bNewSpread Then
            Call SpreadPrint(sprObj, "")
        End If
        ssGanFormDisplay = True
    End Function
    Private Sub ssGanFormDisplay_sub(ByVal sprObj As FpSpread, ByVal oGanR As emrssGanRecord)
        ' Layout is suspended while many cells and spans change, then resumed at the end.
        sprObj.SuspendLayout()
        With sprObj.ActiveSheet
            .RowCount = 43
            .HorizontalGridLine = New GridLine(GridLineType.None)
            .VerticalGridLine = New GridLine(GridLineType.None)
            .PrintInfo.Margin.Left = 10
            .PrintInfo.Margin.Right = 10
            .PrintInfo.Margin.Top = 10
            .PrintInfo.Margin.Bottom = 10
            .PrintInfo.Orientation = PrintOrientation.Portrait
            .Cells(0, 49).Value = " "
            ' Rows 2 through 42 share one height so the three text areas keep a fixed size on the
            ' page.
            .Rows(2, 42).Height = 33
            Call AddSpanSet(sprObj.ActiveSheet, 4, 6, 1, 16, PatientRecord.CSuname, Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 4, 30, 1, 19, vbFormat(oGanR.Jumin, "000000-0000000"), Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' The three text blocks fill rows 5–17, 18–29 and 30–41 from column 6, which matches
            ' the divider rows 4, 17 and 29 drawn below.
            Call AddSpanSet(sprObj.ActiveSheet, 5, 6, 13, 43, oGanR.Sang, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Top)
            Call AddSpanSet(sprObj.ActiveSheet, 18, 6, 12, 43, oGanR.Kyung, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Top)
            Call AddSpanSet(sprObj.ActiveSheet, 30, 6, 12, 43, oGanR.Message, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Top)

            'text
            sprObj.ActiveSheet.Cells(42, 0).Value = " "
            Call AddSpanSet(sprObj.ActiveSheet, 1, 19, 2, 12, "간 원 서(墾願書)", _
                    New Font("돋움", 20, FontStyle.Bold Or FontStyle.Underline), _
                    CellHorizontalAlignment.Center, CellVerticalAlignment.Bottom)

            ' Labels occupy columns 1–5, left of the vertical line at column 6, and each sits
            ' beside the text block it names.
            Call AddSpanSet(sprObj.ActiveSheet, 4, 1, 1, 5, "성명", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 4, 22, 1, 8, "주민등록번호", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 11, 1, 1, 5, "현상태", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 23, 1, 1, 5, "그 동 안", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Bottom)
            Call AddSpanSet(sprObj.ActiveSheet, 24, 1, 1, 5, "치 료 경 과", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Top)
            Call AddSpanSet(sprObj.ActiveSheet, 35, 1, 1, 5, "하 고 싶 은", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Bottom)
            Call AddSpanSet(sprObj.ActiveSheet, 36, 1, 1, 5, "이 야 기", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Top)

            'border
            Call BorderSet(sprObj.ActiveSheet, 4, 1, 41, 48, Nothing, True, True, True, True)
            ' A line under rows 4, 17 and 29 separates the name row and the three text sections.
            For Each qq As Integer In {4, 17, 29}
                Call BorderSet(sprObj.ActiveSheet, qq, 1, qq, 48, Nothing, False, False, False, True)
            Next
            Call BorderSet(sprObj.ActiveSheet, 4, 6, 41, 6, Nothing, True, False, False, False)
            ' The lines at columns 22 and 30 on row 4 separate the name value, the ID label and
            ' the ID value.
            Call BorderSet(sprObj.ActiveSheet, 4, 22, 4, 22, Nothing, True, False, False, False)
            Call BorderSet(sprObj.ActiveSheet, 4, 30, 4, 30, Nothing, True, False, False, False)
        End With
        ' ResumeLayout is skipped when the control is missing or already disposed.
        If Not sprObj Is Nothing AndAlso Not sprObj.IsDisposed Then
            sprObj.ResumeLayout()
        End If
    End Sub
End Class
