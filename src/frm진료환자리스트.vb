' Lists the patients seen in a date range, optionally limited to inpatients or outpatients, and
' returns the chart numbers the user ticks through the ListChart field. The constructor seeds the
' date pickers and the visit-type option. Load and the search button both call ListLoad, which
' builds one UNION ALL query over each site's monthly jr tables, groups it per patient and fills
' the grid. The add button gathers the unique ticked charts, stores them and closes the form, so
' ListChart stays Nothing if the form closes any other way.
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread

Partial Public Class frm진료환자리스트
    Sub New(sDt As DateTime, eDt As DateTime, Weibgu As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SpreadSetCursor(Me)

        StartDatePicker.Value = sDt
        EndDatePicker.Value = eDt

        PatientGrid.Sheets(0).RowCount = 0

        ' Any value other than "1" or "2" leaves the options as designed; if neither is checked,
        ' ListLoad adds no jr_weibgu filter.
        Select Case Weibgu
            Case "1"
                opt입원.Checked = True
            Case "2"
                opt외래.Checked = True
        End Select

    End Sub

    Private Sub frm진료환자리스트_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ListLoad()
    End Sub

    Private Sub btn종료_Click(sender As Object, e As EventArgs) Handles btn종료.Click
        Me.Close()
    End Sub
    '리스트조회
    Private Sub ListLoad()

        Dim sSql As String
        Dim cDt As DataTable
        Dim sDT As DateTime, eDT As DateTime
        Dim sbTw As Text.StringBuilder

        PatientGrid.Sheets(0).RowCount = 0
        sDT = StartDatePicker.Value
        eDT = EndDatePicker.Value


        ' Each key is a site code; its value, read with CBool, picks MisDir or JinryoDir as the
        ' schema prefix. An empty dictionary leaves the grid empty.
        Dim dic사업장 As Dictionary(Of String, String) = frmEMRViewer.GetDic_Saup(Format(eDT, "yyyyMMdd"))
        If dic사업장.Count = 0 Then Exit Sub
        sbTw = New System.Text.StringBuilder

        Dim jrDir As String

        For Each rKey As String In dic사업장.Keys
            Dim syYmd As Date = sDT
            ' Keys whose numeric value is below 1, including non-numeric keys that Val turns into
            ' 0, are skipped.
            If Val(rKey) < 1 Then Continue For
            jrDir = If(CBool(dic사업장(rKey)), WSREC.MisDir, WSREC.JinryoDir) & rKey
            ' Steps one month at a time from the start date, so a range from the 15th of one month
            ' to the 2nd of the month after next checks three monthly tables. A missing table
            ' still advances the month, and Continue Do goes to the Loop While test, so the loop
            ' always ends. The fixed-width yyyyMM strings compare in date order.
            Do
                Dim tableName As String = "jr" & Format(syYmd, "yyyyMM")
                If TableExists(jrDir, tableName) = False Then
                    syYmd = syYmd.AddMonths(1)
                    Continue Do
                End If
                tableName = jrDir & "." & tableName

                ' The separator goes only between subqueries, never before the first one.
                If sbTw.ToString <> "" Then sbTw.AppendLine(" UNION ALL ")
                sbTw.AppendLine(" SELECT jr_saup, jr_chart, jr_suname, jr_ymd, jr_weibgu, jr_sex, jr_birthday FROM " & tableName)
                sbTw.AppendLine(" WHERE jr_dc <> '1' ")
                ' Every monthly subquery repeats the full day range, which trims the partial first
                ' and last months.
                sbTw.AppendLine(" AND jr_ymd >= '" & Format(sDT, "yyyyMMdd") & "' ")
                sbTw.AppendLine(" AND jr_ymd <= '" & Format(eDT, "yyyyMMdd") & "' ")

                ' Select Case True uses the first checked option. With both unchecked, both visit
                ' types are returned.
                Select Case True
                    Case opt외래.Checked
                        sbTw.AppendLine(" AND jr_weibgu = '2' ")
                    Case opt입원.Checked
                        sbTw.AppendLine(" AND jr_weibgu = '1' ")
                End Select

                syYmd = syYmd.AddMonths(1)
            Loop While Format(syYmd, "yyyyMM") <= Format(eDT, "yyyyMM")
        Next

        ' No monthly table existed for any site in the range.
        If sbTw.ToString = "" Then Exit Sub


        ' Groups rows per site, visit type and chart, so MIN and MAX of jr_ymd give the visit
        ' period. Inpatients take the room from their latest bsh row up to today, and other visit
        ' types take it from wj. The placeholder {0} receives the union.
        sSql = "
SELECT jr_saup, jr_chart, jr_suname, jr_weibgu,
  MIN(jr_ymd) minymd, MAX(jr_ymd) maxymd, jr_sex, jr_birthday,
  CASE WHEN jr_weibgu = '1' 
  THEN (SELECT bsh_jinchal 
        FROM bsh 
        WHERE bsh_chart = jr_chart 
        AND bsh_ymd <= DATE_FORMAT(now(), '%Y%m%d')
        AND bsh_ibymd <= DATE_FORMAT(now(), '%Y%m%d') 
        ORDER BY bsh_ymd DESC LIMIT 1
       )
  ELSE (SELECT wj_jinchal
        FROM wj
        WHERE wj_chart = jr_chart
        LIMIT 1
       )
  END jinchal
FROM ({0}) tbl 
GROUP BY jr_saup, jr_weibgu, jr_chart
ORDER BY jr_saup, jr_weibgu, jr_chart "

        sSql = String.Format(sSql, sbTw)
        cDt = My_SELECT(modCommon.DbConnection, sSql, modCommon.WSREC.DBDir)
        If cDt.Rows.Count <= 0 Then
            cDt.Dispose()
            cDt = Nothing
            Exit Sub
        End If

        With PatientGrid.Sheets(0)
            .RowCount = cDt.Rows.Count
            Dim v As Integer = -1
            For Each w As DataRow In cDt.Rows
                Dim BirthDay As String = Trim(w("jr_birthday") & "")
                ' The first three characters of AgeCalculate's result are read numerically by Val,
                ' which drops any trailing text.
                Dim Age As String = Val(Microsoft.VisualBasic.Left(AgeCalculate(Format(Now, "yyyyMMdd"), BirthDay), 3))
                Dim SinryoDate As String = Trim(w("minymd") & "")
                Dim TrDate As String = Trim(w("maxymd") & "")
                Dim JinChal As String = Trim(w("jinchal") & "")
                v += 1
                .Cells(v, .Columns("차트").Index).Value = Trim(w("jr_chart") & "")
                .Cells(v, .Columns("수진자").Index).Value = Trim(w("jr_suname") & "")
                .Cells(v, .Columns("성/나이").Index).Value = Trim(w("jr_sex") & "") & "/" & Age
                .Cells(v, .Columns("생년월일").Index).Value = vbFormat(BirthDay, "0000-00-00")
                .Cells(v, .Columns("진료기간").Index).Value = vbFormat(SinryoDate, "0000-00-00") & " ~ " & vbFormat(TrDate, "0000-00-00")
                ' Only "2" shows as outpatient; any other code is labelled inpatient.
                .Cells(v, .Columns("외/입").Index).Value = If(Trim(w("jr_weibgu") & "") = "2", "외래", "입원")
                .Cells(v, .Columns("사업").Index).Value = Trim(w("jr_saup") & "")
                .Cells(v, .Columns("진료실").Index).Value = Trim(w("jinchal") & "")
            Next

        End With

        cDt.Dispose()
        cDt = Nothing

    End Sub

    Private Sub btn조회_Click(sender As Object, e As EventArgs) Handles btn조회.Click

        ListLoad()

    End Sub

    Private Sub btn추가_Click(sender As Object, e As EventArgs) Handles btn추가.Click

        Dim i As Integer
        Dim sChart As String, sSuname As String
        Dim sSex As String, sBirthDay As String, sJInryoPeriod As String
        Dim vbuf() As String
        Dim ListChart As List(Of String)
        With PatientGrid.Sheets(0)
            '데이터 확인
            If .RowCount = 0 Then Exit Sub
            ListChart = New List(Of String)
            For i = 0 To .RowCount - 1
                '선택유무 체크
                If .Cells(i, .Columns("C").Index).Value = False Then Continue For

                sChart = Trim(.Cells(i, .Columns("차트").Index).Value)
                If sChart = "" Then Continue For
                sSuname = Trim(.Cells(i, .Columns("수진자").Index).Value)
                sSex = Trim(.Cells(i, .Columns("성/나이").Index).Value)
                sBirthDay = Trim(.Cells(i, .Columns("생년월일").Index).Value)
                sJInryoPeriod = Trim(.Cells(i, .Columns("진료기간").Index).Value)
                vbuf = {sSuname, sSex, sBirthDay, sJInryoPeriod}
                ' The same chart can appear on several rows, one per site or visit type, so
                ' duplicates are kept only once, in grid order.
                If ListChart.Contains(sChart) = False Then
                    ListChart.Add(sChart)
                End If
            Next

            If ListChart.Count = 0 Then
                Msg("선택된 환자가 없습니다.", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If

            ' The caller reads this field after the form closes.
            Me.ListChart = ListChart
            Me.Close()

        End With

    End Sub
    Friend ListChart As List(Of String)

    Private Sub spr_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles PatientGrid.CellClick
        With PatientGrid.Sheets(0)
            If .RowCount = 0 Then Exit Sub

            ' Only header clicks act. A left click on the check column toggles every row, a left
            ' click on any other column sorts, and a right click opens a search on that column's
            ' header text.
            If e.ColumnHeader Then
                Select Case e.Button
                    Case Windows.Forms.MouseButtons.Left
                        If e.Column = .Columns("C").Index Then
                            CheckAll_SpreadHeader(PatientGrid, e)
                        Else
                            SpreadSort(PatientGrid, e)
                        End If
                    Case Windows.Forms.MouseButtons.Right
                        SprSearchShow(PatientGrid, 0, e.Column, .ColumnHeader.Cells(0, e.Column).Text)
                End Select
            End If
        End With

    End Sub

End Class
