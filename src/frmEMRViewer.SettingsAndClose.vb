' Supports the viewer's settings buttons, its cleanup on close, the Ctrl+F nurse-record search,
' and the loading of app images into a list-building helper. clsListLoading reads the checked
' items from a selection sheet once, when it is built. It then answers CanSelect for each category
' while stepping a progress bar, and gathers found records in ResultTable under a per-chart unique
' key. AppImagesInsert follows that flow: it checks CanSelect, queries appimages for the current
' chart, date range and filter codes, and passes each row to dataTableAdd. Dispose hides the bar
' and clears the counters, results and selection.
Imports FarPoint.Win.Spread
Imports DevComponents.DotNetBar.Controls
Imports FarPoint.Win.Spread.CellType
Imports pelnodexModels
Imports Ookii.Dialogs.Wpf
Imports Newtonsoft.Json
Imports garviLin.modEMRStructure
Imports DevComponents.DotNetBar
Imports DevComponents.Editors.DateTimeAdv
Imports pelnodexModCommon
Imports MySql.Data.MySqlClient

Partial Public Class frmEMRViewer
    Inherits DevComponents.DotNetBar.OfficeForm

    Friend Delegate Function DelgSheetAdd(sprObj As FpSpread, elR As emrListRecord) As Boolean

    ''' <summary>
    ''' All fields except Cover are strings, so the dates Ymd, BirthDay, Symd and Eymd are kept as
    ''' text.
    ''' </summary>
    Private Structure BalHangRecord
        Dim Ymd As String
        Dim Num As String
        Dim Weibgu As String
        Dim Chart As String
        Dim Suname As String
        Dim BirthDay As String
        Dim Sex As String
        Dim Nai As String
        Dim Symd As String
        Dim Eymd As String
        Dim Yuhyung As String
        Dim Cover As Boolean

        Dim Yongdo As String
        Dim SkNotPrint As String
        Dim JuJungNotPrint As String
    End Structure

    ''' <summary>
    ''' Returns without querying when the image category is not selected or the emr database has no
    ''' appimages table; Symd and Eymd bound ai_ymd inclusively as string comparisons.
    ''' </summary>
    Private Sub AppImagesInsert(GubunName As String, Symd As String, Eymd As String)
        If Not clsList.CanSelect(GubunName, Nothing) Then Exit Sub
        If Not modCommon.TableExists("emr", "appimages") Then Exit Sub
        ' Each value is escaped after & "" turns Nothing into an empty string, and rows whose
        ' ai_dc is '1' are left out.
        Dim sql As String = "" & vbCrLf & "            SELECT ai_auto, ai_saup, ai_chart, ai_ymd, ai_weibgu, ai_yuhyung, ai_jinchal, ai_num, ai_imagegubun FROM appimages " & vbCrLf & "            WHERE ai_chart = '" & MySqlHelper.EscapeString(ChartRecord.Chart & "") & "' " & vbCrLf & "            AND ai_ymd >= '" & MySqlHelper.EscapeString(Symd & "") & "' " & vbCrLf & "            AND ai_ymd <= '" & MySqlHelper.EscapeString(Eymd & "") & "' " & vbCrLf & "            AND ai_dc <> '1' "
        ' Val of a blank or non-numeric code is 0, so the department filter applies only to a
        ' positive numeric code.
        If Val(WeibguCode) > 0 Then
            sql += vbCrLf & "            AND ai_weibgu = '" & MySqlHelper.EscapeString(WeibguCode & "") & "' "
        End If
        ' The type filter starts at code 4, so YuhyungCode "3" keeps every type while "4" keeps
        ' only type 4.
        If Val(YuhyungCode) >= 4 Then
            sql += vbCrLf & "            AND ai_yuhyung = '" & MySqlHelper.EscapeString(YuhyungCode & "") & "' "
        End If
        If sJinchal <> "" Then
            sql += vbCrLf & "            AND ai_jinchal = '" & MySqlHelper.EscapeString(sJinchal & "") & "' "
        End If
        Dim dtList As DataTable = modCommon.My_SELECT(modCommon.DbConnection, sql, "emr")
        ' With no rows the table is released and nothing is added to the result list.
        If dtList.Rows.Count = 0 Then
            dtList.Dispose()
            dtList = Nothing
            Exit Sub
        End If
        Dim elR As emrListRecord = New emrListRecord()
        For Each r As DataRow In dtList.Rows
            ' Each pass gives ciList a new list holding only this row's ChartInfo, so
            ' ciList(0).Ymd below is the row's own date.
            elR.ciList = New List(Of ChartInfo)
            Dim chartR As ChartInfo = New ChartInfo()
            chartR.Auto = CInt(r("ai_auto"))
            chartR.Saup = Trim(r("ai_saup") & "")
            chartR.Chart = Trim(r("ai_chart") & "")
            chartR.Ymd = Trim(r("ai_ymd") & "")
            chartR.Weibgu = Trim(r("ai_weibgu") & "")
            chartR.Yuhyung = Trim(r("ai_yuhyung") & "")
            chartR.Jinchal = Trim(r("ai_jinchal") & "")
            elR.ciList.Add(chartR)
            ' Every image row gets the fixed Index "99", Type "1" and mrfGubun "2", and its search
            ' period shrinks to the single image date.
            elR.Index = "99"
            elR.Code = Trim(r("ai_num") & "")
            elR.Name = Trim(r("ai_imagegubun") & "")
            elR.Ymd = elR.ciList(0).Ymd
            elR.sSymd = chartR.Ymd
            elR.sEymd = chartR.Ymd
            elR.Type = "1"
            elR.mrfGubun = "2"

            elR.Auto = chartR.Auto
            elR.Saup = chartR.Saup
            elR.Chart = chartR.Chart
            ' Weibgu, Yuhyung and Jinchal come from the current filter values, while Auto, Saup
            ' and Chart come from the row.
            elR.Weibgu = WeibguCode
            elR.Yuhyung = YuhyungCode
            elR.Jinchal = sJinchal
            clsList.dataTableAdd(elR)
        Next
        dtList.Dispose()
        dtList = Nothing
    End Sub

    Private Sub btnSetSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSetSave.Click
        SettingSave()
    End Sub

    Private Sub btn서식리스트관리_Click(sender As System.Object, e As System.EventArgs) Handles btn서식리스트관리.Click
        Dim cls As New clsEMRManagement
        cls.ShowEMRFormList(CurrentUser)
    End Sub

    Private Sub btnSaveFormList_Click(sender As Object, e As EventArgs) Handles btnSaveDefaultSearchInfo.Click
        ' Saves the current print-form setting and then shows a confirmation message.
        _printFormSetting.SaveSetting()
        modCommon.Msg("저장되었습니다.", MessageBoxButtons.OK, 1, "")
    End Sub

    Private Sub btnCancelDefaultSearchInfo_Click(sender As Object, e As EventArgs) Handles btnCancelDefaultSearchInfo.Click
        _printFormSetting.ClearSetting()
        modCommon.Msg("설정이 취소되었습니다.", MessageBoxButtons.OK, 1, "")
    End Sub

    Private Sub frmEMRViewer_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The logout is logged only when a login-log id was recorded (plogAuto > 0); the form is
        ' disposed either way.
        If CurrentUser.plogAuto > 0 Then
            modCommon.LoginLogInsert_Out(CInt(CurrentUser.plogAuto))
        End If

        Me.Dispose()
    End Sub

    Private Sub sprList_KeyDown(sender As Object, e As KeyEventArgs) Handles sprList.KeyDown
        ' The search runs only while the selected tab's caption contains the nurse-record label.
        If e.Control And e.KeyCode = Keys.F Then
            If tabList.SelectedTab.Text.Contains("간호기록지") Then
                NurseRecordSearch()
            End If
        End If
    End Sub

    Private Sub NurseRecordSearch()
        ' The active sheet's Tag must hold an emrListRecord; its sSymd and sEymd set the date
        ' window passed with the current chart.
        If Not TypeOf (sprList.ActiveSheet.Tag) Is emrListRecord Then
            Exit Sub
        End If
        Dim elR As emrListRecord = DirectCast(sprList.ActiveSheet.Tag, emrListRecord)
        Dim firstDate As String = elR.sSymd
        Dim lastDate As String = elR.sEymd
        modCommon.Ref.PelnodexDRG.Ns_SelectKeyWord(Me, "EMR", "", New Integer(0) {}, "01", ChartRecord.Chart, firstDate, lastDate, 0)
    End Sub

    Private Sub btn출력대장_Click(sender As Object, e As EventArgs) Handles btn출력대장.Click
        ' Loads clsProgramLog from pelnodexLogin.dll by reflection and passes it the current user.
        modCommon.DllReflection("pelnodexLogin.dll", "clsProgramLog").callProgramLog(CurrentUser)
    End Sub

    Private Class clsListLoading
        Friend ResultTable As DataTable
        Friend Select_Chart As String
        Friend Search_Symd As String
        Friend Search_Eymd As String
        ''' <summary>
        ''' Cnt is the progress bar's running position, and UniqueIndex is the suffix for each
        ''' result row's key.
        ''' </summary>
        Private Cnt As Integer
        Private UniqueIndex As Integer
        Private Bar As ProgressBarX
        Private SelectSheet As SheetView
        Friend sR As SearchRecord

        Friend Structure SearchRecord
            Dim Selected As Boolean
            Dim ListForms As List(Of String)
            Dim ListEMRForms As List(Of String)
            Dim ListCert As List(Of String)
            Dim ListTablet As List(Of String)
        End Structure

        ''' <summary>
        ''' Rebuilds all four lists and marks Selected when any Check1 box is ticked. Forms run from
        ''' row 0 to E_정신과기록지 and record the checkbox caption. Certificates, EMR forms and tablet
        ''' forms lie between their S_ and E_ marker rows and record the cell Tag.
        ''' </summary>
        Private Sub GetList_SelectedForms()
            sR.Selected = False
            sR.ListForms = New List(Of String)
            sR.ListEMRForms = New List(Of String)
            sR.ListCert = New List(Of String)
            sR.ListTablet = New List(Of String)

            With SelectSheet
                Dim myCol As Integer = .Columns("Check1").Index
                ' Has the side effect of setting sR.Selected as soon as one ticked checkbox cell
                ' is found.
                Dim CheckColumnIndex = Function(myRow As Integer) As Boolean
                                           If TypeOf .Cells(myRow, myCol).CellType Is CheckBoxCellType AndAlso .Cells(myRow, myCol).Value = True Then
                                               sR.Selected = True
                                               Return True
                                           Else
                                               Return False
                                           End If
                                       End Function

                For i As Integer = 0 To .Rows("E_정신과기록지").Index
                    If CheckColumnIndex(i) Then
                        sR.ListForms.Add(DirectCast(.Cells(i, myCol).CellType, CheckBoxCellType).Caption)
                    End If
                Next
                For i As Integer = .Rows("S_제증명").Index To .Rows("E_제증명").Index
                    If CheckColumnIndex(i) Then
                        sR.ListCert.Add(Trim(CStr(.Cells(i, myCol).Tag)))
                    End If
                Next
                For i As Integer = .Rows("S_EMR서식").Index To .Rows("E_EMR서식").Index
                    If CheckColumnIndex(i) Then
                        sR.ListEMRForms.Add(Trim(CStr(.Cells(i, myCol).Tag)))
                    End If
                Next
                For i As Integer = .Rows("S_TABLETPC").Index To .Rows("E_TABLETPC").Index
                    If CheckColumnIndex(i) Then
                        sR.ListTablet.Add(Trim(CStr(.Cells(i, myCol).Tag)))
                    End If
                Next
            End With
        End Sub

        ''' <summary>
        ''' Steps the progress bar on every call, labelled with Gubun or, if that is empty, Value.
        ''' With nothing ticked, every category passes. 제증명 and EMR서식 pass when any item in their
        ''' group is ticked. TABLET and the default case need Value itself to be ticked. For
        ''' example, with only form "A" ticked, CanSelect("A") is True and CanSelect("B") is False.
        ''' </summary>
        Friend Function CanSelect(ByVal Value As String, Optional ByVal Gubun As String = Nothing) As Boolean
            BarText(If(Gubun = Nothing, Value, Gubun) & "조회 중...")
            If Not sR.Selected Then
                Return True
            Else
                Select Case Gubun
                    Case "제증명"
                        Return sR.ListCert.Count > 0
                    Case "EMR서식"
                        Return sR.ListEMRForms.Count > 0
                    Case "TABLET"
                        Return sR.ListTablet.Contains(Value)
                    Case Else
                        Return sR.ListForms.Contains(Value)
                End Select
            End If
        End Function

        ''' <summary>
        ''' The selections are read here only once, so later changes on the sheet do not affect this
        ''' loader. Each BarText call moves Bar.Value to the running count, so MaxCount sets how
        ''' many steps the bar spans.
        ''' </summary>
        Public Sub New(Chart As String, Symd As String, Eymd As String, MaxCount As Integer, Bar As DevComponents.DotNetBar.Controls.ProgressBarX, SelectSheet As SheetView)
            sR = New SearchRecord
            Select_Chart = Chart
            Search_Symd = Symd
            Search_Eymd = Eymd
            Me.Bar = Bar
            Me.SelectSheet = SelectSheet
            ResultTable = New DataTable
            ResultTable.Columns.Add(New DataColumn("index", GetType(String)))
            ResultTable.Columns.Add(New DataColumn("code", GetType(String)))
            ResultTable.Columns.Add(New DataColumn("ymd", GetType(String)))
            ResultTable.Columns.Add(New DataColumn("uniquekey", GetType(String)))
            ' The elR column holds the record object itself, next to its index, code and date.
            ResultTable.Columns.Add(New DataColumn("elR", GetType(Object)))
            GetList_SelectedForms()
            Bar.Maximum = MaxCount
            Bar.Value = 0
            Bar.Text = ""
            Bar.Visible = True
        End Sub

        Friend Sub dataTableAdd(elR As emrListRecord)
            ' The key is the chart plus a counter, so chart "123" gives "1230", "1231" and so on
            ' in order of addition.
            ResultTable.Rows.Add(New Object() {elR.Index, elR.Code, elR.Ymd, Select_Chart & UniqueIndex, elR})
            UniqueIndex += 1
        End Sub

        Friend Sub BarText(msgText As String)
            Cnt += 1
            Bar.Value = Cnt
            Bar.Text = msgText
            ' DoEvents lets the bar repaint during synchronous loading, which also lets other
            ' queued UI events run in the meantime.
            Application.DoEvents()
        End Sub

        ''' <summary>
        ''' ResultTable is disposed and set to Nothing here, so the results must be read before this
        ''' is called.
        ''' </summary>
        Friend Sub Dispose()
            Bar.Value = 0
            Bar.Visible = False
            ResultTable.Dispose()
            ResultTable = Nothing
            Cnt = 0
            Bar = Nothing
            UniqueIndex = 0
            sR = New SearchRecord
        End Sub
    End Class
End Class
