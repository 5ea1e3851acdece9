' Builds and maintains the EMR viewer's search state: which patient is shown, the date range for
' the query, and the sheet listing the record forms. Patient-search buttons call a selector in
' pelnodexSeek.dll and cut a chart number, and sometimes two dates, out of the fixed-width string
' it returns. They then either add that chart to the batch sheet or load it for the individual
' view. InjukDisplay fills the patient boxes and chooses the start and end dates from explicit
' arguments, admission dates, spin-box day counts or configured defaults. listLoad checks
' permission, then fills the form list, which merges repository rows with flag data and any
' matching rows already in clsList.ResultTable.
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread

Partial Public Class frmEMRViewer
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Clears sheet 1 and writes one row per repository record; returns False only when the
    ''' repository is empty, leaving the sheet with no rows.
    ''' </summary>
    Private Function EMRFormListLoad(Symd As String, Eymd As String) As Boolean
        Dim ERow = -1
        Dim FromListKey As String = ""
        Dim TmpIndex = ""
        Dim weibgu = WeibguCode

        With sprEMRList.Sheets(1)
            .RowCount = 0

            Dim serverDatas = pelnodexModCommon.EmrFormListRepository.GetAll()

            If serverDatas.Count = 0 Then
                Return False
            End If
            ' Fetches the flag columns for every listed code in one query, using an escaped IN
            ' list, and keys the results by code for lookup inside the loop.
            Dim mrfLookup = MRFormData.GetList("mrf_code, mrf_essentiality, mrf_deficiency, mrf_fidelity", $"AND mrf_code IN ('{String.Join("','", serverDatas.Select(Function(x) MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(x.Code, ""))))}')").ToDictionary(Function(x) x.code, Function(x) x)
            Dim mrf As MRFormModel

            For Each milRec In serverDatas
                Dim FormListKey As String = milRec.Index & milRec.Code
                Dim FormMyung As String = milRec.Name

                ERow = ERow + 1
                .RowCount = ERow + 1
                Dim IndexHangMok As String = EmrViewerData.IndexToString(milRec.Index, False)

                ' The index label is written only on the first row of a run of equal indexes, so
                ' consecutive records with the same index show it once.
                If TmpIndex <> milRec.Index Then
                    .Cells(ERow, 0).Value = IndexHangMok
                    TmpIndex = milRec.Index
                End If

                ' A new form name and a double-line bottom border are drawn only when the index
                ' plus code key differs from the previous row's, which visually separates forms.
                If Trim(FromListKey) <> Trim(FormListKey) Then
                    CellX(sprEMRList.Sheets(1), ERow, "서식명칭").Value = FormMyung
                    BorderSet(sprEMRList.Sheets(1), ERow, 0, ERow, .ColumnCount - 1, New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, Color.FromArgb(192, 192, 192)), False, False, False, True)
                    FromListKey = Trim(FormListKey)
                End If

                mrf = New MRFormModel()
                ' Each of the three flag columns gets its checked image only when the stored value
                ' is exactly "1"; codes missing from the lookup leave those cells untouched.
                If mrfLookup.TryGetValue(milRec.Code, mrf) Then
                    CellX(sprEMRList.Sheets(1), ERow, "필").Value = If(mrf.essentiality = "1", My.Resources.Blue_checked, Nothing)
                    CellX(sprEMRList.Sheets(1), ERow, "미").Value = If(mrf.deficiency = "1", My.Resources.Orange_checked, Nothing)
                    CellX(sprEMRList.Sheets(1), ERow, "충").Value = If(mrf.fidelity = "1", My.Resources.Green_checked, Nothing)
                End If

                ' Only the first matching result row is used; its "elR" object is stamped with the
                ' form name and kept in the Tag of column "C" for later use.
                Dim emrRows = clsList.ResultTable.Select($"index = '{milRec.Index}' AND code = '{milRec.Code}' ")
                If emrRows.Length > 0 Then
                    Dim emr = emrRows(0)("elR")
                    emr.FormMyung = FormMyung
                    CellX(sprEMRList.Sheets(1), ERow, "C").Tag = emr
                    CellX(sprEMRList.Sheets(1), ERow, "일자").Value = ""

                    If emr.Ymd <> "" Then
                        CellX(sprEMRList.Sheets(1), ERow, "일자").Value = vbFormat(emr.Ymd, "0000-00-00")
                    End If

                    CellX(sprEMRList.Sheets(1), ERow, 4, ERow, 4).Font = New Font("돋움", 9, FontStyle.Bold)
                    .Cells(ERow, 4, ERow, 4).ForeColor = Color.Blue
                End If
            Next
            Return True
        End With
    End Function

    ''' <summary>
    ''' Deletes every plain file in the tmp\sign folder under BasePath; subfolders, and the "." and
    ''' ".." entries that Dir returns with vbDirectory, are skipped.
    ''' </summary>
    Private Sub tmpDirectoryClear()
        Dim tmpDir As String = BasePath & "\tmp\sign\"
        Dim tmpFile = Dir(tmpDir, vbDirectory)

        Do While tmpFile <> ""
            ' Yields to the message loop on each entry so the window keeps repainting during a
            ' long deletion.
            System.Windows.Forms.Application.DoEvents()
            If Not (Trim(tmpFile) = "." Or Trim(tmpFile) = "..") Then
                If (GetAttr(tmpDir & tmpFile) And vbDirectory) <> vbDirectory Then
                    Kill(tmpDir & tmpFile)
                End If
            End If
            ' Calling Dir with no argument continues the enumeration started above and returns an
            ' empty string when no entries remain.
            tmpFile = Dir()
        Loop
    End Sub

    ''' <summary>
    ''' Resets the patient boxes, checkboxes, combo selection and every sheet; the date range is
    ''' reset to one month ago through today only when dtpClear is True.
    ''' </summary>
    Private Sub init(Optional dtpClear As Boolean = True)
        txtChart.Text = ""
        txtSuname.Text = ""
        txtSex.Text = ""
        txtBirthday.Text = ""
        txtGigan.Text = ""
        If dtpClear Then
            dtpSYmd.Value = Format(DateAdd(DateInterval.Month, -1, Date.Now), "yyyy-MM-dd")
            dtpEymd.Value = Format(Date.Now, "yyyy-MM-dd")
        End If

        chk미비기록관리서식.Checked = False
        chk충실도관리서식.Checked = False
        chk필수서식.Checked = False

        cmbWeibgu.SelectedIndex = 0
        For scnt = 0 To sprEMRList.Sheets.Count - 1
            sprEMRList.Sheets(scnt).RowCount = 0
        Next

        spr일괄조회.Sheets(0).RowCount = 0
        초진차트1.Clear("")
        FormClear()
    End Sub

    ''' <summary>
    ''' Shows the current ChartRecord and sets the query range in two passes. First, both Symd and
    ''' Eymd valid wins; otherwise, with Symd_ibwon_Setting, the admission date is used, ending at
    ''' discharge or now; otherwise a default one-month range is set. Second, the label value and
    ''' day settings may move the start date.
    ''' </summary>
    Public Function InjukDisplay(Optional Symd_ibwon_Setting As Boolean = True, Optional Symd As String = "", Optional Eymd As String = "", Optional isIbtewonSelected As Boolean = False, Optional weibgu As String = "") As Boolean
        If WSREC.UseReading Then csCombo.SelectedValue(cmbWeibgu, 0) = "0"
        txtChart.Text = ChartRecord.Chart
        txtSuname.Text = ChartRecord.Suname
        txtSex.Text = ChartRecord.Sex & "/" & ChartRecord.Age
        txtBirthday.Text = vbFormat(ChartRecord.birthDay, "0000-00-00")

        ' Val of an empty field is 0, which formats as "0000-00-00"; IsDate rejects that, so the
        ' admission and discharge branches below are skipped when the fields are blank.
        Dim ibymd = Format(Val(ChartRecord.Ibymd), "0000-00-00")
        Dim teymd = Format(Val(ChartRecord.Teymd), "0000-00-00")

        Dim vbSymd As String = sFormat(Symd, "0000-00-00")
        Dim vbEymd As String = sFormat(Eymd, "0000-00-00")

        ' Keeps the end date and sets the start so both ends are counted: for days = 7 the start
        ' lands 6 days before the end, giving a 7-day range.
        Dim addDay = Sub(days As Integer)
                         dtpSYmd.Value = dtpEymd.Value.AddDays(-days + 1)
                     End Sub


        If IsDate(vbSymd) AndAlso IsDate(vbEymd) Then
            dtpSYmd.Value = vbSymd
            dtpEymd.Value = vbEymd
        ElseIf Symd_ibwon_Setting AndAlso IsDate(ibymd) Then
            dtpSYmd.Value = ibymd
            If IsDate(teymd) Then
                dtpEymd.Value = teymd
            Else
                dtpEymd.Value = Date.Now
            End If
        Else
            ' Used only when the box is checked and just an end date was passed: the start moves
            ' back one month only if the spin box for the given weibgu is 0, otherwise it is left
            ' for the second pass.
            If chkJinryoYmdBase.Checked AndAlso (vbSymd = "" And IsDate(vbEymd)) Then
                dtpEymd.Value = vbEymd
                If (weibgu = "1" And seIbDays.Value = 0) Or (weibgu = "2" And seWeDays.Value = 0) Then dtpSYmd.Value = dtpEymd.Value.AddMonths(-1)
            Else
                dtpEymd.Value = Format(Date.Now, "yyyy-MM-dd")
                dtpSYmd.Value = dtpEymd.Value.AddMonths(-1)
            End If
        End If

        If weibgu <> "" Then
            Select Case weibgu
                Case "1"
                    lblweib.Text = "입원"
                Case "2"
                    lblweib.Text = "외래"
            End Select
        End If

        ' Records with a valid admission date default the label to "입원" when no weibgu was passed;
        ' records without one default to "외래" below.
        If IsDate(ibymd) Then
            If weibgu = "" Then lblweib.Text = "입원"
            If lblweib.Text = "외래" Then
                If seWeDays.Value > 0 Then
                    addDay(seWeDays.Value)
                Else
                    Select Case BaseListR.EMR뷰어.기본조회기간_외래
                        Case "최초내원일"
                            Dim fymd As String
                            fymd = sFormat(ChartRecord.Fymd, "0000-00-00")
                            If IsDate(fymd) Then dtpSYmd.Value = fymd
                        Case "일수"
                            addDay(BaseListR.EMR뷰어.WeDays)
                    End Select
                End If
            Else
                txtGigan.Text = Format(Val(ChartRecord.Ibymd), "0000년 00월 00일 ~ ")
                If IsDate(teymd) Then txtGigan.Text &= Format(Val(ChartRecord.Teymd), "0000년 00월 00일")
                ' A positive spin-box day count takes priority over the configured default, but is
                ' ignored when isIbtewonSelected is True so a range already chosen from the
                ' admission search is kept.
                If seIbDays.Value > 0 Then
                    If isIbtewonSelected = False Then addDay(seIbDays.Value)
                Else
                    Select Case BaseListR.EMR뷰어.기본조회기간_입원
                        Case "입원일"
                            ' A zero-formatted admission date cannot be used as a start, so the
                            ' range falls back to one month before the end date.
                            If ibymd = "0000-00-00" Then
                                dtpSYmd.Value = dtpEymd.Value.AddMonths(-1)
                            Else
                                dtpSYmd.Value = ibymd
                            End If
                        Case "일수"
                            If Symd_ibwon_Setting = False Then
                                addDay(BaseListR.EMR뷰어.IbDays)
                            End If
                    End Select
                End If
            End If
        Else
            If WSREC.UseReading Then csCombo.SelectedValue(cmbWeibgu, 0) = "2"
            If weibgu = "" Then lblweib.Text = "외래"

            If lblweib.Text = "외래" Then
                If seWeDays.Value > 0 Then
                    addDay(seWeDays.Value)
                Else
                    Select Case BaseListR.EMR뷰어.기본조회기간_외래
                        Case "최초내원일"
                            Dim fymd As String
                            fymd = sFormat(ChartRecord.Fymd, "0000-00-00")
                            If IsDate(fymd) Then dtpSYmd.Value = fymd
                        Case "일수"
                            addDay(BaseListR.EMR뷰어.WeDays)
                    End Select
                End If
            Else
                If seIbDays.Value > 0 Then
                    If isIbtewonSelected = False Then addDay(seIbDays.Value)
                Else
                    Select Case BaseListR.EMR뷰어.기본조회기간_입원
                        Case "입원일"
                            If ibymd = "0000-00-00" Then
                                dtpSYmd.Value = dtpEymd.Value.AddMonths(-1)
                            Else
                                dtpSYmd.Value = ibymd
                            End If
                        Case "일수"
                            If Symd_ibwon_Setting = False Then
                                addDay(BaseListR.EMR뷰어.IbDays)
                            End If
                    End Select
                End If
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Comparing a String to Nothing in Visual Basic is also True for "", so an empty argument
    ''' opens the patient selector as well.
    ''' </summary>
    Private Function InjukSearch(Optional Chart As String = Nothing) As Boolean
        If Chart = Nothing Then
            Dim myTrans As String = Nothing
            Call DllReflection("pelnodexSeek.dll", "clsSeek").InjukSearch(WSREC, DbConnection, "수진자명", myTrans)
            ' The chart number is the first 8 characters of the selector's result; blank means the
            ' selection was cancelled, and False is returned.
            Chart = Trim(Strings.Left(myTrans, 8))
            If Chart = "" Then Return False
        End If

        ' On the batch tab the chart is appended to the batch sheet; otherwise it is loaded for
        ' the individual view.
        If tab개인일괄.SelectedTab Is tabi일괄조회 Then
            Call Insert_sprChart(Chart, "", "")
        Else
            ChartLoading(Chart, "", True, False, True, Nothing, Nothing, False, "")
        End If
        Return True
    End Function

    Private Function ibtewonSearch() As Boolean

        Dim myTrans As String = Nothing

        ' Opens the admission and discharge selector; its result carries the chart in characters
        ' 1–8, one date in 11–18 and another in 19–26.
        Call DllReflection("pelnodexSeek.dll", "clsSeek").IbSearch(WSREC, WorkKwaSuRecords, DbConnection, "", "수진자명", myTrans, "01", "")
        Dim vChart As String = Trim(Strings.Left(myTrans, 8))
        If vChart = "" Then Return False
        Dim ibymd = Mid(myTrans, 11, 8)
        Dim tbymd = Mid(myTrans, 19, 8)

        If tab개인일괄.SelectedTab Is tabi일괄조회 Then
            Call Insert_sprChart(vChart, "", "")
        Else
            ' Unparsable dates fall back to Date.MinValue, which is the default Date value, so the
            ' Nothing comparisons below are False for them.
            Dim Symd As Date = pelnodexModCommon.getDate(ibymd, Date.MinValue)
            Dim Eymd As Date = pelnodexModCommon.getDate(tbymd, Date.MinValue)

            Dim isJinryoDaySet As Boolean = True

            ' The start date is taken only when both dates parsed, and isJinryoDaySet is then
            ' False for ChartLoading; an end date alone still sets dtpEymd.
            If Symd <> Nothing AndAlso Eymd <> Nothing Then
                dtpSYmd.Value = Symd
                isJinryoDaySet = False
            End If

            If Eymd <> Nothing Then dtpEymd.Value = Eymd

            ChartLoading(vChart, "", True, False, isJinryoDaySet, Nothing, Nothing, True, "")

        End If
        Return True
    End Function
    ''' <summary>
    ''' Loads the newest non-cancelled first chart for the patient dated on or before Ymd into the
    ''' first-chart panel; nothing is loaded when no row matches.
    ''' </summary>
    Private Sub FirstChartDisplay(Chart As String, Ymd As String)

        Dim Saup = GetSaup(WSREC.HanLocalYn).ToString("00")
        Dim sql = $"
SELECT fc_saup, fc_chart ,fc_fymd, fc_weibgu, fc_yuhyung, fc_jinchal FROM firstchart 
WHERE fc_chart = '{MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(Chart, ""))}' 
AND fc_fymd <= '{MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(Ymd, ""))}' 
AND fc_dc <> '1' "

        ' FIELD returns 1 for the current saup code and 0 for others, so DESC ranks it first; the
        ' checkbox decides whether that ranking or the date comes first.
        If chk병원설정우선조회.Checked Then
            sql &= $"
ORDER BY FIELD(fc_saup, '{Saup}') DESC, fc_fymd DESC "
        Else
            sql &= $"
ORDER BY fc_fymd DESC, FIELD(fc_saup, '{Saup}') DESC "
        End If

        Dim dt As DataTable
        dt = My_SELECT(DbConnection, sql, WSREC.DBDir)

        If dt.Rows.Count > 0 Then
            Dim r = dt.Rows(0)
            초진차트1.DataLoad(Trim(r("fc_saup") & ""), Trim(r("fc_chart") & ""), Trim(r("fc_fymd") & ""), Trim(r("fc_weibgu") & ""), Trim(r("fc_yuhyung") & ""), Trim(r("fc_jinchal") & ""), False, False)
        End If
        dt.Dispose()
    End Sub

    ''' <summary>
    ''' Prints the chart currently shown in the first-chart panel after a Yes/No confirmation,
    ''' passing the three print-option checkboxes through.
    ''' </summary>
    Private Sub btn초진차트출력_Click(sender As Object, e As EventArgs) Handles btn초진차트출력.Click
        Dim 초진기록 = 초진차트1.ChartRecord

        If 초진기록.Chart = "" Then Exit Sub

        If Msg(초진기록.Suname & "님의 초진차트를 출력하시겠습니까?", MessageBoxButtons.YesNo, 2, "") = DialogResult.No Then Exit Sub
        Dim fc = New clsSprDisp(초진기록.Chart, 초진기록.fYmd, "")
        fc.FirstChartFormDisplay(Nothing, 초진기록.Saup, 초진기록.fYmd, 초진기록.Weibgu, 초진기록.Yuhyung, 초진기록.Jinchal, chk주상병만출력.Checked, chk상병출력안함.Checked, chk초진차트시간표시.Checked, False)

    End Sub

    Private Sub Visible_FirstChart()
        ' The first-chart panel and its splitter show only on the individual tab and only while
        ' the corresponding checkbox is ticked.
        Dim vis = chk최신초진차트보기.Checked AndAlso tab개인일괄.SelectedTab Is tabi개인조회
        pnl초진차트.Visible = vis
        splt초진차트.Visible = vis
    End Sub

    Private Sub tab개인일괄_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.TabStripTabChangedEventArgs) Handles tab개인일괄.SelectedTabChanged
        ' Tab changes are ignored until FormLoadChk is set; switching to the individual tab also
        ' triggers a search.
        If Not FormLoadChk Then Exit Sub
        If e.NewTab Is tabi개인조회 Then cmdSearch.PerformClick()
        Visible_FirstChart()
    End Sub

    ''' <summary>
    ''' Maps each saup code with a doctor active on Ymd, meaning started on or before it and with an
    ''' empty or later stop date, to whether doctor_kwamok is 80 or more.
    ''' </summary>
    Friend Shared Function GetDic_Saup(Ymd As String) As Dictionary(Of String, String)
        Dim Dic As New Dictionary(Of String, String)
        Dim sql As String

        sql = " SELECT doctor_saup, doctor_kwamok FROM doctor"
        sql = sql & " WHERE doctor_ymd <= '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(Ymd, "")) & "' "
        sql = sql & " AND (doctor_jungji = '' OR doctor_jungji >= '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(Ymd, "")) & "') "
        sql = sql & " GROUP BY doctor_saup "
        sql = sql & " ORDER BY doctor_saup "

        Dim dt As DataTable
        dt = My_SELECT(DbConnection, sql, WSREC.DBDir)
        Dim flag As Boolean

        If dt.Rows.Count > 0 Then
            For Each row As DataRow In dt.Rows
                ' The Boolean is stored in a String dictionary, so values become "True" or "False"
                ' by implicit conversion.
                flag = Val(Trim(row("doctor_kwamok") & "")) >= 80
                Dic.Add(Trim(row("doctor_saup") & ""), flag)
            Next
        End If

        dt.Dispose()

        Return Dic
    End Function

    ''' <summary>
    ''' Returns False without loading when AuthChk refuses the current user; any nonzero Index is
    ''' passed to EMRListInsert as True.
    ''' </summary>
    Private Function listLoad(Symd As String, Eymd As String, Optional Index As Integer = 0) As Boolean
        If AuthChk(CurrentUser, "EMR뷰어", "S", True) = False Then Return False
        Call EMRListInsert(Symd, Eymd, Index <> 0)
        Call EMRFormListLoad(Symd, Eymd)
        Return True
    End Function

    Private Sub btnIbTe_Click(sender As Object, e As EventArgs) Handles btnIbTe.Click
        ibtewonSearch()
    End Sub

    Private Sub btnInjuk_Click(sender As Object, e As EventArgs) Handles btnInjuk.Click
        Call InjukSearch()
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Call init()
    End Sub

    ''' <summary>
    ''' Resets the progress bar to 0 of 100 and shows or hides it; Refresh draws it immediately.
    ''' </summary>
    Private Sub BarShow(bool As Boolean)
        Bar.Maximum = 100
        Bar.Value = 0
        Bar.Text = Nothing
        Bar.Visible = bool
        Bar.Refresh()
    End Sub

    ''' <summary>
    ''' Sets the percentage from the counts and appends them to the text: 3 of 12 gives value 25 and
    ''' text "…(3/12)".
    ''' </summary>
    Private Sub BarText(Text As String, cCnt As Integer, rCnt As Integer)
        Bar.Value = Int(cCnt / rCnt * 100)
        Bar.Text = Text & "(" & cCnt & "/" & rCnt & ")"
    End Sub

End Class
