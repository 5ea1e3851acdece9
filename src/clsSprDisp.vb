' Builds FarPoint Spread sheets for chart printouts of the patient whose record the constructor
' loads through Set_ijR into PatientRecord. FirstChartFormDisplay first runs a certification
' check, then gets a finished sheet from 초진차트. It either swaps that sheet into the caller's spread
' or, when no spread is given, builds a fresh one and prints it. FirstChartRead loads one
' firstchart row into a FirstChartRecord. jinryoFormHeaderDisplay writes the frozen header rows on
' the active sheet from PatientRecord, adding an image mark on the right when the constructor's
' WonbonMark flag was set.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports DevComponents.DotNetBar.Controls
Imports System.Runtime.InteropServices
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup
Imports pelnodexModComSpread
Imports MySql.Data.MySqlClient

Partial Public Class clsSprDisp
    Friend PatientRecord As modEMRStructure.injukRecord
    Friend ProgressLabel As DevComponents.DotNetBar.LabelX
    Private DicUserSign As Dictionary(Of String, Image)
    Dim imgCell_StretchScale As New ImageCellType With {.Style = RenderStyle.StretchAndScale}
    Private txtCell As New TextCellType With {.WordWrap = True, .Multiline = True}
    Dim DirectPrint As Boolean = False
    ''' <summary>
    ''' Set only by the four-argument constructor; the three-argument one leaves it False, so no
    ''' mark is drawn in the header.
    ''' </summary>
    Private ReadOnly WonbonMark As Boolean

    Private Property FFsaves As New FFsaves

    Public Sub New(Chart As String, Ymd As String, Ibymd As String)
        PatientRecord = Set_ijR(Chart, Ymd, Ibymd)
    End Sub
    Public Sub New(Chart As String, Ymd As String, Ibymd As String, WonbonMark As Boolean)
        PatientRecord = Set_ijR(Chart, Ymd, Ibymd)
        Me.WonbonMark = WonbonMark
    End Sub

    ''' <summary>
    ''' ByRef so the caller's variable receives the new 50-column spread, each column 20 wide.
    ''' </summary>
    Private Sub SpreadMake(ByRef SprObj As FpSpread)
        SprObj = New FpSpread
        Dim sv As New SheetView With {.ColumnCount = 50}
        sv.Columns(0, 49).Width = 20
        SprObj.Sheets.Add(sv)
        DirectPrint = True

    End Sub

    ''' <summary>
    ''' The viewer type is loaded by reflection from the named DLL, and its print settings are
    ''' applied before SafePrint. PdfFileName is forwarded unchanged and defaults to blank.
    ''' </summary>
    Friend Shared Sub SpreadPrint(SprObj As FpSpread, Optional PdfFileName As String = "")
        Dim myObj = (DllReflection("pelnodexEMRNewViewer.dll", "clsEMRNewViewer"))
        myObj.PrintInfoSetting(SprObj, 0, "", False, True, PdfFileName)
        SprObj.SafePrint(SprObj, 0)

    End Sub

    ''' <summary>
    ''' Does nothing when no label was assigned, so it is optional for callers. Refresh repaints at
    ''' once so the text shows during long loads.
    ''' </summary>
    Public Sub lblProgress_Read(subText As String)
        If ProgressLabel IsNot Nothing Then
            ProgressLabel.Text = "데이터를 불러오는 중입니다. " & subText
            ProgressLabel.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Returns False only when the certification check fails. Otherwise it returns True, even when
    ''' there is nothing to display.
    ''' </summary>
    Public Function FirstChartFormDisplay(sprObj As FpSpread, Saup As String, Ymd As String, Optional Weibgu As String = Nothing, Optional Yuhyung As String = Nothing, Optional Jinchal As String = Nothing,
                               Optional OnlyMainSk As Boolean = False, Optional NotShowSk As Boolean = False, Optional showTime As Boolean = False, Optional 상병구분출력안함 As Boolean = False) As Boolean

        Dim CertCheck As New pelnodexModCommon.Cert.EMRCertCheck(pelnodexModCommon.RequestKind.차트인증_첫페이지) With {.saup = Saup, .chart = PatientRecord.Chart, .weibgu = Weibgu, .ymd = Ymd, .jinchal = Jinchal}

        If CertCheck.CertCheck() = False Then
            Return False
        End If

        ' A missing spread means the sheet is printed rather than shown. sprObj is ByVal, so a
        ' spread made here is never handed back to the caller.
        Dim NewPrint As Boolean = If(sprObj Is Nothing, True, False)
        If sprObj Is Nothing Then
            SpreadMake(sprObj)
        End If
        ' The name and tag are captured before the active sheet is removed so the replacement
        ' sheet can inherit them.
        Dim beforeSheetName As String = Nothing
        Dim beforeSheetTag As Object = Nothing
        If NewPrint = False Then
            beforeSheetName = sprObj.ActiveSheet.SheetName
            beforeSheetTag = sprObj.ActiveSheet.Tag
        End If

        Dim x As New 초진차트()

        Dim SheetViewDis As SheetView = x.GetSheetView(Saup, PatientRecord.Chart, Ymd, Weibgu, Yuhyung, Jinchal, OnlyMainSk, NotShowSk, showTime, 상병구분출력안함)
        If SheetViewDis Is Nothing Then
            ' With no sheet to show, the caller's spread is left untouched and nothing is printed.
            Return True
        End If

        sprObj.SuspendLayout()
        If NewPrint = False Then
            SheetViewDis.SheetName = beforeSheetName
            SheetViewDis.Tag = beforeSheetTag
            ' The old active sheet is removed after its name and tag were copied. The new sheet is
            ' then appended to the sheet list rather than inserted at the old position.
            sprObj.Sheets.Remove(sprObj.ActiveSheet)
        Else
            ' The 50-column spread from SpreadMake is discarded here and replaced with an empty
            ' spread, so the printed spread holds only the generated sheet.
            sprObj.Dispose()
            sprObj = New FpSpread
        End If
        sprObj.Sheets.Add(SheetViewDis)
        sprObj.ActiveSheet = SheetViewDis

        If sprObj IsNot Nothing AndAlso sprObj.IsDisposed = False Then
            sprObj.ResumeLayout()
        End If
        If NewPrint Then
            SpreadPrint(sprObj)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns Nothing when no matching row exists. When several rows match, only the first is
    ''' used. Auto defaults to 0.
    ''' </summary>
    Private Function FirstChartRead(Chart As String, Ymd As String, Optional Auto As Integer = 0) As FirstChartRecord
        Dim strQuery As String = ""
        Dim dt As DataTable
        Dim jr As New FirstChartRecord()
        strQuery = " SELECT * FROM firstchart "
        ' Auto is an Integer, so it is concatenated directly. The string values are escaped and
        ' Nothing is turned into an empty string before quoting.
        strQuery += vbLf + " WHERE fc_auto =" & Auto & " "
        strQuery += vbLf + " AND fc_chart ='" & MySqlHelper.EscapeString(If(Chart, "")) & "' "
        strQuery += vbLf + " AND fc_fymd ='" & MySqlHelper.EscapeString(If(Ymd, "")) & "' "
        ' Rows whose fc_dc is '1' are excluded.
        strQuery += vbLf + " AND fc_dc  <> '1' "
        dt = My_SELECT(DbConnection, strQuery, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            dt.Dispose()
            Return Nothing
        End If

        With dt.Rows(0)
            jr.Auto = .Item("fc_auto")
            ' Identifying fields are trimmed, while the free-text fields below keep their original
            ' spacing. Appending "" turns DBNull into an empty string.
            jr.Saup = Trim(.Item("fc_saup") & "")
            jr.Chart = Trim(.Item("fc_chart") & "")
            jr.Suname = cSunameSeek(jr.Chart, "")
            jr.Weibgu = Trim(.Item("fc_weibgu") & "")
            jr.Yuhyung = Trim(.Item("fc_yuhyung") & "")
            jr.fYmd = Trim(.Item("fc_fymd") & "")
            jr.Time = Trim(.Item("fc_time") & "")
            jr.Jinchal = Trim(.Item("fc_jinchal") & "")
            jr.Sex = Trim(.Item("fc_sex") & "")
            jr.Age = Trim(.Item("fc_age") & "")

            jr.CC = .Item("fc_cc") & ""
            jr.PI = .Item("fc_pi") & ""
            jr.PHx = .Item("fc_phx") & ""
            jr.SHx = .Item("fc_shx") & ""
            jr.FHx = .Item("fc_fhx") & ""
            jr.ROS = .Item("fc_ros") & ""
            jr.Plan = .Item("fc_plan") & ""
            jr.SE = .Item("fc_se") & ""
            jr.LAB = .Item("fc_lab") & ""
            jr.DIAG = .Item("fc_diag") & ""

            ' When no stored signature image is found, it falls back to the doctor signature for
            ' the record's Jinchal and fYmd.
            jr.inSignImage = EMRSignRead(.Item("fc_insign"))
            If jr.inSignImage Is Nothing Then
                jr.inSignImage = clsKicho.getDoctorSign(jr.Jinchal, jr.fYmd)
            End If

        End With
        dt.Dispose()
        Return jr
    End Function

    ''' <summary>
    ''' Builds one create record per table name, all with the same database and data directory. An
    ''' empty list skips TableCreate entirely.
    ''' </summary>
    Private Sub CreateTable_JinryoTblList(dbName As String, datadir As String, jinryoTblList As List(Of String))
        Dim ctrList As New List(Of clsVarSetup.CreateTableRecord)
        For Each tableName As String In jinryoTblList
            ctrList.Add(New clsVarSetup.CreateTableRecord(dbName, tableName, datadir))
        Next
        If ctrList.Count > 0 Then
            TableCreate(DbConnection, ctrList)
        End If

    End Sub


    ''' <summary>
    ''' The end coordinates are inclusive. For example, (0,41)-(1,48) gives 2 rows by 8 columns. The
    ''' image fills the span anchored at its top-left cell.
    ''' </summary>
    Private Sub AddWonbonMark(sv As SheetView, sRow As Integer, sCol As Integer, eRow As Integer, eCol As Integer, Optional horizontal As CellHorizontalAlignment = CellHorizontalAlignment.Right)
        Dim useCols As Integer = eCol - sCol + 1
        Dim useRows As Integer = eRow - sRow + 1

        Dim imgCell As New ImageCellType With {.Style = RenderStyle.StretchAndScale}
        modComSpread.AddSpanSet(sv, sRow, sCol, useRows, useCols, "", Nothing, horizontal, CellVerticalAlignment.Center)
        With sv.Cells(sRow, sCol)
            .CellType = imgCell
            .Value = New Bitmap(My.Resources.원본대조필)
        End With
    End Sub
    ''' <summary>
    ''' Expects the active sheet to have at least 50 columns, as SpreadMake provides. Rows 0–1 hold
    ''' the title, row 3 holds the patient line, and rows 2 and 4 are spacers; all five rows stay
    ''' frozen.
    ''' </summary>
    Private Sub jinryoFormHeaderDisplay(sprObj As FpSpread, Optional tHanbang As Boolean = False, Optional NotJujung As Boolean = False)
        sprObj.SuspendLayout()

        Dim ft As New Font("돋움", 9)
        Dim ftTitle As New Font("돋움", 16, FontStyle.Bold)
        Dim ftBold As New Font("돋움", 9, FontStyle.Bold)

        Dim useRow As Integer
        Dim sv As SheetView = sprObj.ActiveSheet
        With sv
            .RowCount = 5
            .FrozenRowCount = 5
            .HorizontalGridLine = New GridLine(GridLineType.None)
            .VerticalGridLine = New GridLine(GridLineType.None)

            .PrintInfo.Margin.Left = 0
            .PrintInfo.Margin.Right = 0
            .PrintInfo.Margin.Top = 0
            .PrintInfo.Margin.Bottom = 0
            .PrintInfo.Orientation = PrintOrientation.Portrait
            ' Only columns 1–48 are narrowed to 16. Columns 0 and 49 keep their existing width and
            ' act as side margins.
            For ccc As Integer = 1 To 48
                .Columns(ccc).Width = 16
            Next

            ' With the mark, the title spans columns 0–40, and the image takes columns 41–48
            ' across the same two rows. Without it, the title spans all 50 columns.
            If WonbonMark Then

                .Rows(0, 1).Height = 25
                .AddSpanCell(0, 0, 2, 41)

                AddWonbonMark(sv, 0, 41, 1, 48, CellHorizontalAlignment.Right)

            Else
                .Rows(0, 1).Height = 20
                .AddSpanCell(0, 0, 2, 50)

            End If
            .Cells(0, 0).Value = "진 료 기 록 부" & If(tHanbang, " (한방)", "")
            .Cells(0, 0).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(0, 0).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(0, 0).Font = ftTitle

            ' The label and value spans sit side by side across row 3 with no gaps: 1–5, 6–11,
            ' 12–16, 17–23, 24–28, 29–36, 37–41 and 42–48. Changing one width means shifting every
            ' start column after it.
            modComSpread.AddSpanSet(sv, 3, 1, 1, 5, "차트번호", ftBold, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            .AddSpanCell(3, 6, 1, 6)
            .Cells(3, 6).Value = PatientRecord.Chart
            .Cells(3, 6).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(3, 6).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(3, 6).Font = ft

            .AddSpanCell(3, 12, 1, 5)
            .Cells(3, 12).Value = "수진자명 :"
            .Cells(3, 12).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(3, 12).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(3, 12).Font = ftBold

            .AddSpanCell(3, 17, 1, 7)
            .Cells(3, 17).Value = PatientRecord.CSuname
            .Cells(3, 17).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(3, 17).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(3, 17).Font = ft

            .AddSpanCell(3, 24, 1, 5)
            .Cells(3, 24).Value = "성/나이 :"
            .Cells(3, 24).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(3, 24).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(3, 24).Font = ftBold

            .AddSpanCell(3, 29, 1, 8)
            .Cells(3, 29).Value = PatientRecord.Sex & " / " & PatientRecord.Age
            .Cells(3, 29).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(3, 29).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(3, 29).Font = ft

            .AddSpanCell(3, 37, 1, 5)
            .Cells(3, 37).Value = "생년월일 :"
            .Cells(3, 37).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(3, 37).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(3, 37).Font = ftBold

            .AddSpanCell(3, 42, 1, 7)
            .Cells(3, 42).Value = vbFormat(PatientRecord.birthDay, "0000년 00월 00일")
            .Cells(3, 42).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(3, 42).HorizontalAlignment = CellHorizontalAlignment.Left
            .Cells(3, 42).Font = ft

            Dim jujung As String
            ' Rows are appended after the five frozen rows. RowCount is raised to useRow + 1
            ' before each new row is written.
            useRow = 5

            ' NotJujung skips the lookup altogether. A blank or whitespace-only result adds no
            ' rows, leaving the sheet at five rows.
            jujung = If(NotJujung, "", sjcChamgoSeek(PatientRecord.Chart, tHanbang))
            If Trim(jujung) <> "" Then
                ' The label goes on row 6 and the wrapped text on row 7, spanning columns 1–48.
                useRow += 1
                .RowCount = useRow + 1
                .AddSpanCell(useRow, 1, 1, 5)
                .Cells(useRow, 1).Value = "주요증상"
                .Cells(useRow, 1).VerticalAlignment = CellVerticalAlignment.Center
                .Cells(useRow, 1).HorizontalAlignment = CellHorizontalAlignment.Left
                .Cells(useRow, 1).Font = ftBold

                useRow += 1
                .RowCount = useRow + 1
                Dim txtCellJujung As New TextCellType With {.WordWrap = True, .Multiline = True}
                .Cells(useRow, 1).CellType = txtCellJujung
                .AddSpanCell(useRow, 1, 1, 48)
                .Cells(useRow, 1).Value = jujung
                .Cells(useRow, 1).VerticalAlignment = CellVerticalAlignment.Top
                .Cells(useRow, 1).HorizontalAlignment = CellHorizontalAlignment.Left
                ' The row is sized from its wrapped content with 10% extra. For example, a
                ' preferred height of 40 becomes 44.
                .SetRowHeight(useRow, CInt(.GetPreferredRowHeight(useRow) * 1.1))
            End If

        End With

        ' Pairs with the SuspendLayout at the top, so layout resumes only on a spread that still
        ' exists.
        If sprObj IsNot Nothing AndAlso sprObj.IsDisposed = False Then
            sprObj.ResumeLayout()
        End If

    End Sub

End Class
