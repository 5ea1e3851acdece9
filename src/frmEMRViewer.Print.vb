' Prints EMR form sheets from the viewer, on paper or as PDF files, and ties each run to a
' certificate issue number followed by a 진료기록사본증명서 cover. There are three ways in: the current
' form, all open tabs, or the ticked list rows. Each first checks the "P" right and a print
' reason. Forms are then grouped by chart and search period. For each group, HistoryInsert_Head
' makes a new number, SaveEMRPrintLog and DocumentPrint run for each form, and CoverPrint_Spread
' prints the cover. A ByRef page counter threads through DocumentPrint so the cover gets the
' group's page total, while two form fields carry the footer title and logo from the callers to
' the drawing code.
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.IO
Imports DevComponents.DotNetBar
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports GrapeCity.Win.PluginInputMan
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon.programLoadProcedure

Partial Public Class frmEMRViewer
    Inherits DevComponents.DotNetBar.OfficeForm
#Region "전역변수 정의"
#End Region

#Region "Print"
    ''' <summary>
    ''' Batch False prints the form on sprList's active sheet. True walks every tab and prints them
    ''' group by group.
    ''' </summary>
    Private Sub Print(Optional Batch As Boolean = False, Optional PDF As Boolean = False)
        ' PageCount counts forms printed across all groups, for the progress bar. ti, by contrast,
        ' counts pages per group.
        Dim PageCount As Integer

        If Not AuthChk(CurrentUser, "EMR뷰어", "P", True) Then Return
        ' 뷰어 파일 삭제
        Viewer_File_Delete()
        ' No tabs means no form is open.
        If tabList.Tabs.Count = 0 Then
            Msg("출력 할 서식이 없습니다.!!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' A reason is required before anything prints because SaveEMRPrintLog stores cmbSayu's
        ' text as the log reason.
        If cmbSayu.Text = "" Then
            Msg("출력 시 출력 사유가 필요합니다. 사유를 입력하세요.!!!", MessageBoxButtons.OK, 1, "")
            cmbSayu.Focus()
            Exit Sub
        End If
        If Msg("출력 하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then Exit Sub
        Dim PDFSavePath As String = ""
        Dim PDF_FilePath As String = ""
        ' LogTitle sets the footer title for the next DocumentPrint or cover and drops the
        ' previous logo. "" lets each form's own name show, and "진료기록사본증명서" labels the cover.
        Dim LogTitle = Sub(value As String)
                           FooterDataSetting(value)
                           _footerLogoImage = Nothing
                       End Sub
        ' ti is the page counter that DocumentPrint increases ByRef. CoverPrint_Spread receives it
        ' as the number of pages issued.
        Dim ti = 0
        Select Case Batch
            Case False
                Call LogTitle("")
                ' The active sheet's Tag must be an emrListRecord here, because DirectCast throws
                ' otherwise.
                Dim lR As modEMRStructure.emrListRecord = DirectCast(sprList.ActiveSheet.Tag, modEMRStructure.emrListRecord)
                Dim balhangR = New BalHangRecord
                ' HistoryInsert_Head replaces balhangR with a new record holding the issue number.
                ' It also fills ChartRecord, which the cover call below reads.
                Call HistoryInsert_Head(lR.Chart, lR.Search_Symd, lR.Search_Eymd, balhangR)
                Call SaveEMRPrintLog(lR, PDF)
                If PDF Then
                    ' In PDF mode the file goes to a per-chart folder under a name built from the
                    ' form and its date. PDFSavePath is the folder explorer opens afterwards.
                    GetNames_PDF(lR.Chart, lR.Suname, lR.FormMyung, lR.Ymd, PDFSavePath, PDF_FilePath)
                End If
                DocumentPrint(PDF, PDF_FilePath, Nothing, balhangR, ti, "")
                If PDF Then
                    System.Diagnostics.Process.Start("explorer.exe", "/root," & PDFSavePath)
                End If

                Call LogTitle("진료기록사본증명서")
                If PDF Then
                    ' The cover gets its own PDF in the same folder.
                    GetNames_PDF(lR.Chart, lR.Suname, "진료기록사본증명서", lR.Ymd, PDFSavePath, PDF_FilePath)
                End If
                Call CoverPrint_Spread(ChartRecord.Chart, balhangR.Num, ti, PDF_FilePath)
            Case Else
                BarShow(True)
                Dim lstKey As New List(Of String)
                ' Only sheets whose Tag is an emrListRecord count. Each distinct chart|Symd|Eymd
                ' key is listed once, in sheet order.
                For i = 0 To sprList.Sheets.Count - 1
                    If TypeOf sprList.Sheets(i).Tag Is modEMRStructure.emrListRecord Then
                        Dim sheetR As modEMRStructure.emrListRecord = DirectCast(sprList.Sheets(i).Tag, modEMRStructure.emrListRecord)
                        Dim ListKey As String = sheetR.Chart & "|" & sheetR.Search_Symd & "|" & sheetR.Search_Eymd
                        If Not lstKey.Contains(ListKey) Then
                            lstKey.Add(ListKey)
                        End If
                    End If
                Next
                For k = 0 To lstKey.Count - 1
                    ' ti restarts per group so each cover counts only its own group's pages.
                    ti = 0
                    ' Split recovers the three key parts in the order they were joined.
                    Dim vals = Split(lstKey(k), "|")
                    Dim chart As String = vals(0)
                    Dim Symd As String = vals(1)
                    Dim Eymd As String = vals(2)
                    Dim balhangR = New BalHangRecord
                    Call HistoryInsert_Head(chart, Symd, Eymd, balhangR)
                    For i = 0 To tabList.Tabs.Count - 1
                        ' Each tab is matched back to its sheet by tab name. Tabs of other groups
                        ' are passed over here and printed in their own group's pass.
                        Dim lR As modEMRStructure.emrListRecord = DirectCast(GetSheetViewByTabName(tabList.Tabs(i).Name).Tag, modEMRStructure.emrListRecord)
                        If chart = lR.Chart AndAlso Symd = lR.Search_Symd AndAlso Eymd = lR.Search_Eymd Then
                            ' This runs only for tabs that match the current group.
                            Call SaveEMRPrintLog(lR, PDF)
                            ' DocumentPrint is given Nothing and prints whatever sheet sprList has
                            ' active, so the tab is selected first.
                            tabList.SelectedTabIndex = i
                            PageCount += 1
                            BarText("출력중입니다...", PageCount, tabList.Tabs.Count)
                            Call LogTitle("")
                            ' PDF_FilePath is never filled on this path, so in PDF mode
                            ' DocumentPrint falls back to a timestamped viewerpdf_ file in
                            ' TempDirectory.
                            DocumentPrint(PDF, PDF_FilePath, Nothing, balhangR, ti, "")
                            If PDF Then
                                System.Diagnostics.Process.Start("explorer.exe", "/root," & PDFSavePath)
                            End If
                        End If
                    Next
                    Call LogTitle("진료기록사본증명서")
                    CoverPrint_Spread(chart, balhangR.Num, ti, PDF_FilePath)
                Next
                BarShow(False)
        End Select
    End Sub
#End Region

#Region "버튼 클릭 이벤트"
    ''' <summary>
    ''' Each read names a new file by the time to the millisecond, as viewerpdf_ followed by
    ''' yyyyMMddHHmmssfff. Viewer_File_Delete removes files by that prefix.
    ''' </summary>
    Private ReadOnly Property PDF_Print_FilePath As String
        Get
            Return $"{TempDirectory}\viewerpdf_{DateTime.Now:yyyyMMddHHmmssfff}.pdf"
        End Get
    End Property

    ''' <summary>
    ''' The temp folder under the startup path is created on first use, so callers can write into it
    ''' directly.
    ''' </summary>
    Private ReadOnly Property TempDirectory As String
        Get
            Dim di As New DirectoryInfo($"{Application.StartupPath}\temp")
            If Not di.Exists Then
                di.Create()
            End If
            Return di.FullName
        End Get
    End Property

    Private Sub btn출력_Click(sender As Object, e As EventArgs) Handles btn출력.Click, btnPDF.Click
        ' Nothing prints while sprEMRList shows its second sheet.
        If sprEMRList.ActiveSheetIndex = 1 Then
            Exit Sub
        End If
        ' The PDF button shares this handler, and the sender's name tells the two apart.
        Call Print(False, sender.Name = btnPDF.Name)
    End Sub

    Private Sub btnPrintTabBatch_Click(sender As Object, e As EventArgs) Handles btn출력_일괄화면.Click, btnPDF_일괄화면.Click
        ' The batch buttons split the same way. Print(True) walks every open tab.
        Call Print(True, sender.Name = btnPDF_일괄화면.Name)
    End Sub

    ''' <summary>
    ''' Replaces each character that file names cannot hold (\ / : * ? &lt; &gt; and the double
    ''' quote, code 34) with a space, one character at a time. For example, "A/B?" becomes "A B ".
    ''' Empty input returns "".
    ''' </summary>
    Private Function FilenameNotString(ByVal StrTmp As String) As String
        If StrTmp = "" Then
            FilenameNotString = ""
            Exit Function
        End If

        Dim ii As Integer
        Dim strTmp1 As String

        For ii = 1 To Len(StrTmp)
            strTmp1 = Mid(StrTmp, ii, 1)
            If strTmp1 = "\" Or strTmp1 = "/" _
                 Or strTmp1 = ":" Or strTmp1 = "*" _
                 Or strTmp1 = "?" Or strTmp1 = "<" _
                 Or strTmp1 = ">" Or strTmp1 = ":" _
                 Or Asc(strTmp1) = 34 Then strTmp1 = Space(1)
            FilenameNotString = FilenameNotString & strTmp1
        Next ii

    End Function

    ''' <summary>
    ''' With no PDFSaveDirectory set, the folder is StartupPath\EMRViewer\ plus today's yyyyMMdd, an
    ''' underscore, the chart and the name, created if missing. A configured folder is used as it
    ''' is. The file name is the form name followed by its date in brackets, so the same form and
    ''' date in one folder give the same path.
    ''' </summary>
    Private Sub GetNames_PDF(ByVal Chart As String, ByVal Suname As String, ByVal Myung As String, ByVal Ymd As String, ByRef PDF_Directory As String, ByRef PDF_FileName As String)
        If String.IsNullOrWhiteSpace(PDFSaveDirectory) Then
            Dim dirPath As DirectoryInfo = New DirectoryInfo(Application.StartupPath & "\EMRViewer\" & Format(Date.Now, "yyyyMMdd") & "_" & Chart & Suname)

            If Not dirPath.Exists Then
                dirPath.Create()
            End If

            PDF_Directory = dirPath.FullName
        Else
            PDF_Directory = PDFSaveDirectory
        End If



        ' Only the name part goes through FilenameNotString, so the folder path keeps its
        ' backslashes.
        PDF_FileName = $"{PDF_Directory}\{FilenameNotString(Myung & "(" & vbFormat(Ymd, "0000-00-00") & ")")}.pdf"

    End Sub
#End Region

#Region "일괄플린트"
    ''' <summary>
    ''' Prints the rows ticked in sprEMRList's column C. A form that is not open as a tab is first
    ''' drawn on a temporary spread.
    ''' </summary>
    Private Sub btnbatchPrint_Click(sender As Object, e As EventArgs) Handles btnPDF_일괄리스트.Click, btn출력_일괄리스트.Click
        If sprEMRList.ActiveSheetIndex = 1 Then Exit Sub
        If Not AuthChk(CurrentUser, "EMR뷰어", "P", True) Then Return
        If cmbSayu.Text = "" Then
            Msg("출력 시 출력 사유가 필요합니다. 사유를 입력하세요.!!!", MessageBoxButtons.OK, 1, "")
            cmbSayu.Focus()
            Exit Sub
        End If

        If Msg("출력 하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then Exit Sub
        Dim ispPDF As Boolean = sender.Name = btnPDF_일괄리스트.Name
        With sprEMRList.ActiveSheet
            '출력파일Name,EMRDataGroup 만들기

            Dim dicFilePackage As New Dictionary(Of String, Dictionary(Of Integer, modEMRStructure.emrListRecord)) '1. Key:차트번호|조회시작일|조회종료일  Value:해당Key를 가지는  emrListRecord(서식)
            ' dicFilePackage gets one entry per chart|Symd|Eymd. Each entry holds that search's
            ' ticked records keyed by row, and FormDisplay later uses that row to draw a form that
            ' has no tab.
            For Row = 0 To .RowCount - 1

                ' A row counts only when its C cell holds a Boolean True and its Tag is an
                ' emrListRecord with a UniqueKey.
                If TypeOf .Cells(Row, .Columns("C").Index).Value Is Boolean AndAlso Not .Cells(Row, .Columns("C").Index).Value = False Then
                    Dim lR As modEMRStructure.emrListRecord
                    If TypeOf (.Cells(Row, .Columns("C").Index).Tag) Is modEMRStructure.emrListRecord Then
                        lR = DirectCast(.Cells(Row, .Columns("C").Index).Tag, modEMRStructure.emrListRecord)
                        ' Count is the number of tabs the form can open as. 0 is read as one, so
                        ' the tab loop below still tries tab _1.
                        If lR.Count = 0 Then
                            lR.Count = 1
                        End If
                        If Not lR.UniqueKey = "" Then

                            Dim ListKey As String = lR.Chart & "|" & lR.Search_Symd & "|" & lR.Search_Eymd
                            If dicFilePackage.Keys.Contains(ListKey) Then
                                Dim lstData = dicFilePackage(ListKey)
                                ' The row loop visits each row once, so Add never meets a
                                ' duplicate row key.
                                lstData.Add(Row, lR)
                                dicFilePackage(ListKey) = lstData
                            Else
                                Dim newList = New Dictionary(Of Integer, modEMRStructure.emrListRecord)
                                newList.Add(Row, lR)
                                dicFilePackage.Add(ListKey, newList)
                            End If
                        End If
                    End If
                End If
            Next
            '생성된 dicPackage 로 출력
            Call BarShow(True)
            ' Each group gets one issue number and one cover, as a batch group does in Print.
            For Each FileModel In dicFilePackage.Keys
                Dim ti = 0
                Dim vals = Split(FileModel, "|")
                Dim chart As String = vals(0)

                Dim balhangR = New BalHangRecord
                Call HistoryInsert_Head(chart, vals(1), vals(2), balhangR)

                Dim dicEmrGroup = dicFilePackage.Item(FileModel)

                Dim PDFSavePath As String = ""
                Dim PDF_FilePath As String = ""
                Dim LogTitle = Sub(value As String)
                                   FooterDataSetting(value)
                                   _footerLogoImage = Nothing
                               End Sub

                ' Keys and Values are read at the same position, so Key is the row of lR.
                For index = 0 To dicEmrGroup.Count - 1
                    Dim Key As Integer = dicEmrGroup.Keys(index)
                    Dim lR As modEMRStructure.emrListRecord = dicEmrGroup.Values(index)
                    Call SaveEMRPrintLog(lR, ispPDF)
                    ' Both paths are cleared per form, so in paper mode DocumentPrint never sees
                    ' an earlier form's PDF name.
                    PDFSavePath = ""
                    PDF_FilePath = ""
                    If ispPDF Then
                        GetNames_PDF(lR.Chart, lR.Suname, lR.FormMyung, lR.Ymd, PDFSavePath, PDF_FilePath)
                    End If
                    BarText($"[{lR.FormMyung}]출력중입니다...", index + 1, dicEmrGroup.Count)

                    Dim isTabExist As Boolean = False

                    ' lR.Seq itself is the loop variable. Each tab named tab<UniqueKey>_<Seq> from
                    ' 1 to Count is selected and printed, and a name with no tab is skipped.
                    For lR.Seq = 1 To lR.Count
                        Dim tab = tabList.Tabs("tab" & lR.UniqueKey & "_" & lR.Seq)
                        If tab Is Nothing Then Continue For
                        isTabExist = True
                        tabList.SelectedTab = tab
                        Call LogTitle("")
                        DocumentPrint(ispPDF, PDF_FilePath, Nothing, balhangR, ti, "")
                        ' DoEvents lets the tab switch and the progress bar repaint between
                        ' prints.
                        Application.DoEvents()
                    Next
                    If Not isTabExist Then
                        ' With no open tab, the form is drawn into a temporary spread sized like
                        ' sprList and keyed by its list row.
                        Dim ispsTempsp As New FpSpread With {.Name = "sprNew", .Size = sprList.Size}
                        ispsTempsp.Sheets.Add(New SheetView())
                        Call FormDisplay(ispsTempsp, Key, False)
                        Dim maxcount As Integer = ispsTempsp.Sheets.Count - 1
                        For n = 0 To maxcount
                            ispsTempsp.ActiveSheetIndex = n
                            ' When FormDisplay leaves more than one sheet, each sheet's number (1,
                            ' 2, ...) is passed so its PDF name gets its own suffix. A single
                            ' sheet gets none.
                            DocumentPrint(ispPDF, PDF_FilePath, ispsTempsp, balhangR, ti, If(maxcount = 0, "", n + 1))
                        Next
                        Application.DoEvents()

                        ' The temporary spread is disposed once its sheets are printed.
                        ispsTempsp.Dispose()
                    End If
                    If ispPDF Then
                        System.Diagnostics.Process.Start("explorer.exe", "/root," & PDFSavePath)
                    End If

                Next
                ' The cover PDF takes the first record's chart, name and date. In paper mode
                ' PDF_FilePath is "" here because it is cleared per form.
                If ispPDF AndAlso dicEmrGroup.Count > 0 Then  '파일 밑에 증명서 출력
                    Dim lR As modEMRStructure.emrListRecord = dicEmrGroup.Values(0)
                    GetNames_PDF(lR.Chart, lR.Suname, "진료기록사본증명서", lR.Ymd, PDFSavePath, PDF_FilePath)
                End If
                ' ti now holds the page total for this group.
                Call CoverPrint_Spread(chart, balhangR.Num, ti, PDF_FilePath)
            Next
            Call BarShow(False)
        End With

    End Sub
#End Region

#Region "증명서 발급리스트 기록"
    ''' <summary>
    ''' Makes a new issue number and, when the chart is found, writes a balhanglist row for it. balR
    ''' is replaced rather than filled in, so the caller always gets a fresh record.
    ''' </summary>
    Private Sub HistoryInsert_Head(Chart As String, Symd As String, Eymd As String, ByRef balR As BalHangRecord)
        balR = New BalHangRecord

        ' Takes this month's largest number (bhl_ymd starting with yyyyMM). IFNULL turns an empty
        ' month into 1.
        Dim strSQL As String = " SELECT IFNULL(MAX(bhl_num), 1) as num FROM balhanglist"
        strSQL = strSQL & " WHERE bhl_ymd LIKE '" & Format(Now, "yyyyMM") & "%' "
        Dim DtTmp As DataTable = My_SELECT(DbConnection, strSQL, WSREC.DBDir)

        If DtTmp.Rows.Count > 0 Then
            ' A result of 1 starts the month at yyyyMM00001. Otherwise it is the largest plus one,
            ' so yyyyMM00007 becomes yyyyMM00008. The first six digits therefore carry the month,
            ' which DocumentPrint splits off for the header.
            If Val(DtTmp.Rows(0)("num")) = 1 Then
                balR.Num = Format(Now, "yyyyMM") & "00001"
            Else
                balR.Num = Val(DtTmp.Rows(0)("num")) + 1
            End If
        Else
            balR.Num = Format(Now, "yyyyMM") & "00001"
        End If
        DtTmp.Dispose() : DtTmp = Nothing

        ' ChartRecord is a form field, and the single-form cover in Print reads its Chart
        ' afterwards. The patient is looked up as of dtpEymd's date.
        ChartRecord = Set_ijR(Chart, Format(dtpEymd.Value, "yyyyMMdd"), "")

        ' When the chart is not found, balR keeps only the number and no row is written.
        If Not ChartRecord.Chart = "" Then
            balR.Chart = ChartRecord.Chart
            balR.Suname = ChartRecord.Suname
            balR.BirthDay = ChartRecord.birthDay
            balR.Sex = ChartRecord.Sex
            balR.Nai = ChartRecord.Age

            balR.Ymd = Format(Now, "yyyyMMdd")
            balR.Weibgu = WeibguCode
            balR.Symd = Symd
            balR.Eymd = Eymd
            balR.Yuhyung = YuhyungCode
            ' An empty type code is stored as "00".
            If balR.Yuhyung = "" Then balR.Yuhyung = "00"
            balR.SkNotPrint = IIf(chk상병출력안함.CheckState = CheckState.Checked, "1", "0")
            balR.JuJungNotPrint = IIf(chk주요증상출력안함.CheckState = CheckState.Checked, "1", "0")
            balR.Yongdo = cmbYongdo.Text
            strSQL = ""
            ' REPLACE INTO overwrites any row with the same key. The last two values stamp the
            ' current time as yyyyMMddHHmmss and the user. Text values pass through SqlText.
            strSQL = " REPLACE INTO balhanglist VALUES ('" & balR.Ymd & "' ,'" & balR.Num & "', '" & SqlText(balR.Weibgu) & "', '" & SqlText(balR.Chart) & "', '" & SqlText(balR.Suname) & "', '" & SqlText(balR.BirthDay) & "', "
            strSQL = strSQL & vbLf & " '" & SqlText(balR.Sex) & "', '" & SqlText(balR.Nai) & "', '" & SqlText(balR.Yuhyung) & "', '" & SqlText(balR.Symd) & "', '" & SqlText(balR.Eymd) & "', '" & balR.Cover & "', '" & balR.SkNotPrint & "',  "
            strSQL = strSQL & vbLf & " '" & balR.JuJungNotPrint & "', DATE_FORMAT(now(),'%Y%m%d%H%i%s') , '" & SqlText(CurrentUser.ID) & "' )  "

            My_EXECUTE(DbConnection, strSQL, WSREC.DBDir)

        End If

    End Sub

#End Region

#Region "PrintLogTable Insert"
    ''' <summary>
    ''' Writes one log row per form printed, marked PDF or PRINT. The row carries the user,
    ''' computer, form name, the reason from cmbSayu, and the patient name with the search period.
    ''' </summary>
    Private Sub SaveEMRPrintLog(ByVal elR As modEMRStructure.emrListRecord, ByVal PDF As Boolean)
        Dim log As New programLogModel
        Dim Gubun As String = If(PDF, "PDF", "PRINT")
        '출력 기록 log
        log.Auto = 0
        log.Gubun = Gubun
        log.User = CurrentUser.ID
        log.Name = CurrentUser.Name
        log.Computer = COMNAME
        log.computerIP = ComputerIPSeek(log.Computer)
        log.Program = "EMR뷰어"
        log.subProgram = elR.FormMyung
        With log
            log.Reason = Trim(cmbSayu.Text & "")
            .Chart = elR.Chart
            ' Each period date goes through Val and the mask 0000년00월00일, so an eight-digit
            ' yyyyMMdd value reads as year, month and day.
            .Bigo = elR.Suname & " 조회기간 : " & Format(Val(elR.sSymd), "0000년00월00일") & " ~ " & Format(Val(elR.sEymd), "0000년00월00일")
        End With
        programLogTableInsert(log)

    End Sub
#End Region

#Region "매수설정"
    ''' <summary>
    ''' Looks up a form's copy count (매수) in sprSelect's first sheet, where forms are grouped
    ''' between marker rows named S_... and E_....
    ''' </summary>
    Private Function Get_PrintCount(ByVal elR As modEMRStructure.emrListRecord) As Integer
        Dim CoverSayu As String
        Dim sprT As FarPoint.Win.Spread.SheetView
        Dim I As Integer
        Dim iStart As Integer
        Dim iEnd As Integer

        Dim ResultData As Integer
        ResultData = 1

        sprT = sprSelect.Sheets(0)

        ' Index 04 and 05 forms are matched by Code within their own section. Any other form is
        ' matched by Name across the rows from S_기본 to E_정신과기록지.
        Select Case elR.Index
            Case "04"
                CoverSayu = elR.Code
                iStart = sprT.Rows("S_제증명").Index
                iEnd = sprT.Rows("E_제증명").Index
            Case "05"
                CoverSayu = elR.Code
                iStart = sprT.Rows("S_EMR서식").Index
                iEnd = sprT.Rows("E_EMR서식").Index
            Case Else
                CoverSayu = elR.Name
                iStart = sprT.Rows("S_기본").Index
                iEnd = sprT.Rows("E_정신과기록지").Index
        End Select

        For I = iStart To iEnd
            ' Each row's Check1 Tag holds the form's identifier, and the first match wins.
            If CoverSayu = Trim(sprT.Cells(I, sprT.Columns("Check1").Index).Tag) Then
                ResultData = sprT.Cells(I, sprT.Columns("매수").Index).Value
                ' A count below 1 is raised to 1, and a form with no matching row also gets 1, so
                ' paper always gets at least one copy.
                If ResultData < 1 Then ResultData = 1
                Get_PrintCount = ResultData
                Exit Function
            End If
        Next

        sprT = Nothing

        Get_PrintCount = ResultData
    End Function
#End Region

#Region "FileDelete"
    ''' <summary>
    ''' Deletes the viewerpdf_ files left in TempDirectory by earlier large-output prints. A file
    ''' that cannot be deleted is skipped and left for a later run, and other PDFs in the folder
    ''' stay.
    ''' </summary>
    Private Sub Viewer_File_Delete()

        For Each FileList In IO.Directory.GetFiles(TempDirectory, "*.pdf", SearchOption.TopDirectoryOnly)
            Try
                Dim files As New IO.FileInfo(FileList)
                If Not files.Name.StartsWith("viewerpdf_") Then Continue For
                IO.File.Delete(FileList)
            Catch

            End Try
        Next

    End Sub
#End Region

#Region "Footer 생성"
    ''' <summary>
    ''' Builds the hospital footer into pi. Only 소견서 forms (Index 01, Code 01 or 11) get the rule
    ''' and the line with name, phone and fax. Any form whose site has a logo gets the logo centred
    ''' below.
    ''' </summary>
    Private Sub AddFooterInPrint(ByVal elR As modEMRStructure.emrListRecord, ByVal pi As FarPoint.Win.Spread.PrintInfo)
        Dim retHic As (String, String, String) = Nothing '(병원명칭, 전화번호, FAX번호)
        Dim LineStr As String

        '소견서/진단서/통원확인서/투약확인서

        If elR.Index = "01" Then '소견서/진단서
            If elR.Code = "01" OrElse elR.Code = "11" Then '일반/한방소견서
                retHic = GetHospitalInfo(elR)
                LineStr = New String("―", 80)
                ' Three runs of 80 dashes in font size 5, at left, centre and right, make one rule
                ' across the page. /n then starts the line with the hospital name on the left and
                ' phone and fax on the right.
                pi.Footer = String.Format("/l/fz""5""  {0}/c/fz""5""{1}/r/fz""5""{2}  ", LineStr, LineStr, LineStr)
                pi.Footer &= "/n"
                pi.Footer &= $"/l  {retHic.Item1}"
                pi.Footer &= $"/r{retHic.Item2}     {retHic.Item3}  "
            End If
        End If

        ' Img is a separate 250x50 copy, so it outlives bmp, which Using disposes. When no logo
        ' exists the text footer stands and pi.Images is left untouched.
        Using bmp = SetupData.GetLogoImage(elR.Saup)
            If bmp Is Nothing Then Return
            Dim Img = New Bitmap(bmp, New Size(250, 50))
            Const footerSplit As String = " /n /c/g""0""/n " '!!!!footer의 Image를 가운데로 Align시키는 code 입니다. 변경시 주의 忠告!!!!!
            ' footerSplit puts image 0 (/g"0") centred on its own line. It is appended only once,
            ' so a footer that already holds it is not doubled.
            If (pi.Footer Is Nothing) OrElse (Not pi.Footer.IndexOf(footerSplit) > -1) Then
                pi.Footer &= footerSplit
            End If
            pi.Images = New Image() {Img}

        End Using

    End Sub

    ''' <summary>
    ''' Code 11 forms take the first 한방 site. An empty phone or fax gives "", so no bare label
    ''' prints.
    ''' </summary>
    Private Function GetHospitalInfo(ByVal elR As modEMRStructure.emrListRecord) As (String, String, String)
        Dim num = GetSaup(elR.Code = "11") '한방이면(11)
        Dim kName = $"병원명칭 : {WorkKwaSuRecords(num).SangHo}"
        Dim kTel = If(WorkKwaSuRecords(num).TelNo = "", "", $"전화번호 : {WorkKwaSuRecords(num).TelNo}")
        Dim kFaxm = If(WorkKwaSuRecords(num).FaxNo = "", "", $"FAX : {WorkKwaSuRecords(num).FaxNo}")
        Return (kName, kTel, kFaxm)
    End Function

    ''' <summary>
    ''' Scans WorkKwaSuRecords from index 1. For 한방 it takes the first site with kSetup11 = "Y",
    ''' otherwise the first site without it. No match falls back to 1.
    ''' </summary>
    Private Function GetSaup(ByVal hanbang As Boolean) As Integer
        For kNo = 1 To UBound(WorkKwaSuRecords)
            If hanbang Then
                If Not WorkKwaSuRecords(kNo).kSetup11 = "Y" Then Continue For
                Return kNo
            Else
                If Not WorkKwaSuRecords(kNo).kSetup11 = "Y" Then
                    Return kNo
                End If
            End If
        Next
        Return 1
    End Function
#End Region

#Region "PD"

#Region "PDF 출력"

#End Region

    ''' <summary>
    ''' Hands the file to the shell's "print" verb, so the program registered for that file type
    ''' prints it. Errors are shown, not thrown. Close frees the process handle without waiting for
    ''' the print.
    ''' </summary>
    Private Sub ProcessPrint(ByVal FileName As String)
        Dim myProcess As New Process

        If FileName <> "" Then
            Try
                With myProcess
                    .StartInfo.CreateNoWindow = False
                    .StartInfo.Verb = "print"
                    .StartInfo.FileName = FileName
                    .Start()
                    .Close()
                End With
            Catch ex As Exception
                Msg(ex.ToString, MessageBoxButtons.OK, 1, "")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Draws PrtImg at the top of the page, centred across it. An image larger than the printable
    ''' area shrinks in 1% steps.
    ''' </summary>
    Private Sub PrintPage_img(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' Note: 이미지 로드 안함.
        If PrtImg Is Nothing Then Exit Sub

        Dim pH As Integer
        Dim pW As Integer
        Dim mH As Integer
        Dim mW As Integer
        Dim mLm As Integer


        ' In landscape the printable area is read with width and height swapped.
        If e.PageSettings.Landscape = True Then
            pH = e.PageSettings.PrintableArea.Width
            pW = e.PageSettings.PrintableArea.Height
        Else
            pH = e.PageSettings.PrintableArea.Height
            pW = e.PageSettings.PrintableArea.Width
        End If

        mH = PrtImg.Height
        mW = PrtImg.Width

        Dim mPerent As Double

        ' mPerent falls by 0.01 each pass until both sides fit strictly inside the page. For
        ' example, an image 1000 wide and 500 high on a page 800 wide and 1100 high stops at
        ' -0.21, giving 790 by 395. An image that already fits prints at its own size.
        If (PrtImg.Height > pH) Or (PrtImg.Width > pW) Then
            Do
                mPerent -= 0.01
                mH = PrtImg.Height + (PrtImg.Height * mPerent)
                mW = PrtImg.Width + (PrtImg.Width * mPerent)
            Loop While Not (mH < pH And mW < pW)

        End If

        ' The left offset centres the width, for example (800 - 790) / 2 = 5.
        mLm = (pW - mW) / 2

        e.Graphics.DrawImage(PrtImg, mLm, 0, mW, mH)

    End Sub
#End Region

    ''' <summary>
    ''' Prints the 진료기록사본증명서 cover only when chkCover is ticked. A positive number in chkCover.Tag
    ''' replaces the page count passed in. PrintPageCount is ByVal, so the caller's counter is
    ''' untouched. CoverMaesuSetting(0) runs after each cover.
    ''' </summary>
    Private Sub CoverPrint_Spread(ByVal Chart As String, ByVal balhangNum As String, ByVal PrintPageCount As Integer, Optional PdfFileName As String = "")
        If Not chkCover.Checked Then Exit Sub
        '매수 임시 변경
        Dim cnt As Integer = Val(chkCover.Tag)
        If cnt > 0 Then PrintPageCount = cnt
        Dim Result = New 진료기록사본증명서
        Result.Print(Chart, balhangNum, PrintPageCount, cmbYongdo.Text, PdfFileName)
        Call CoverMaesuSetting(0)
    End Sub
    ''' <summary>
    ''' Shows or hides the "collecting data" panel, brings it in front of the other controls and
    ''' repaints it at once.
    ''' </summary>
    Private Sub cBar_Loading(ByVal bool As Boolean)
        lblCbar.Text = "조회할 데이터를 집계 중입니다. 다소 시간이 소요될 수 있습니다."
        pnlcBar.Visible = bool
        pnlcBar.BringToFront()
        pnlcBar.Refresh()
    End Sub

#Region "문서 출력"
    ''' <summary>
    ''' Title at the left of the printed footer. "" prints each form's own name there.
    ''' </summary>
    Private _footerTitle As String = ""
    ''' <summary>
    ''' The logo AddFooterInPrint put in the footer of the form being printed. Image pages, which do
    ''' not print through the spread's footer, draw it themselves. The callers drop it before each
    ''' form, because a form of another site carries another logo.
    ''' </summary>
    Private _footerLogoImage As Image

    ''' <summary>
    ''' Sets the footer title of the documents printed next. "" means each form's own name.
    ''' </summary>
    Private Sub FooterDataSetting(title As String)
        ' Nothing is stored as "".
        _footerTitle = If(title, "")
    End Sub

    ''' <summary>
    ''' Prints one sheet, or writes it as a PDF, with the certificate number in the header and the
    ''' title, page number and hospital footer at the bottom. spr Nothing means the document on
    ''' screen (sprList's active sheet). Paper gets the record's copies (매수); a PDF file holds one.
    ''' PageCount grows by the pages issued, for the cover's total.
    ''' </summary>
    Private Sub DocumentPrint(PDF As Boolean, PdfFileName As String, spr As FpSpread, balhangR As BalHangRecord, ByRef PageCount As Integer, SheetNo As String)
        ' An out-of-range active index, or a sheet whose Tag is not a form record, prints nothing
        ' and leaves PageCount unchanged.
        Dim spread As FpSpread = If(spr, sprList)
        Dim sheetIndex As Integer = spread.ActiveSheetIndex
        If sheetIndex < 0 OrElse sheetIndex >= spread.Sheets.Count Then Exit Sub
        Dim sheet As SheetView = spread.Sheets(sheetIndex)
        ' Only a form sheet carries its record in the Tag. Anything else is not a printable form.
        If Not TypeOf sheet.Tag Is modEMRStructure.emrListRecord Then Exit Sub
        Dim lR As modEMRStructure.emrListRecord = DirectCast(sheet.Tag, modEMRStructure.emrListRecord)

        ' A PDF file is one copy. Paper gets the copies ticked for the form in the 서식 list.
        Dim copies As Integer = If(PDF, 1, Get_PrintCount(lR))

        ' The large-output setting sends paper through a temporary PDF that the shell prints.
        Dim viaPdf As Boolean = Not PDF AndAlso chk대용량출력PDF.Checked
        Dim FileName As String = ""
        ' Paper sent through a PDF always uses a temporary name, because FileName starts as ""
        ' when PDF is False.
        If PDF OrElse viaPdf Then
            FileName = If(PDF, PdfFileName, "")
            If FileName = "" Then FileName = PDF_Print_FilePath
            ' Sheets of one record share the caller's file name, so each gets its number added:
            ' "경과기록지(2024-01-02).pdf" becomes "경과기록지(2024-01-02)_2.pdf".
            If SheetNo <> "" Then
                ' A name without a dot gets the sheet number at its end.
                Dim dot As Integer = FileName.LastIndexOf("."c)
                If dot < 0 Then dot = FileName.Length
                FileName = FileName.Substring(0, dot) & "_" & SheetNo & FileName.Substring(dot)
            End If
        End If

        Dim pi As PrintInfo = sheet.PrintInfo
        ' The display's own header and footer come back after printing, so the sheet on screen
        ' prints the same way the next time.
        Dim oldHeader = pi.Header, oldFooter = pi.Footer, oldImages = pi.Images
        Dim oldPrintToPdf = pi.PrintToPdf, oldPdfFileName = pi.PdfFileName
        Try
            ' 발급번호 yyyyMM##### is shown as yyyyMM-#####, as on the cover.
            Dim Header As String = ""
            If balhangR.Num <> "" Then
                Header = $"/r/fz""9""발급번호 : {Strings.Left(balhangR.Num, 6)}-{Mid(balhangR.Num, 7)}"
            End If

            ' The footer is rebuilt from empty each time, so the display's own footer never mixes
            ' in.
            pi.Footer = ""
            pi.Images = Nothing
            Call AddFooterInPrint(lR, pi)
            ' The logo that AddFooterInPrint put in is kept in _footerLogoImage for
            ' ImagePagePrint. A form with no logo leaves the field as the caller's LogTitle left
            ' it.
            If pi.Images IsNot Nothing AndAlso pi.Images.Length > 0 Then _footerLogoImage = pi.Images(0)
            ' A footer that is not empty and does not already end with footerSplit's "/n " gets a
            ' /n, so the title line starts on a row of its own.
            If pi.Footer <> "" AndAlso Not pi.Footer.EndsWith("/n ") Then pi.Footer &= "/n"
            ' The title sits on the left, and the page number over the page count sits in the
            ' centre, both in size 9.
            pi.Footer &= $"/l/fz""9""{If(_footerTitle = "", lR.FormMyung, _footerTitle)}/c/fz""9""/p / /pc"

            ' Same set-up as the print-only displays (clsSprDisp.SpreadPrint), for this sheet.
            ' Shrink-to-fit is the smart print, unless the setting turns it off.
            Dim myObj = DllReflection("pelnodexEMRNewViewer.dll", "clsEMRNewViewer")
            ' PrintInfoSetting is reached by reflection from the pelnodexEMRNewViewer assembly. It
            ' receives the header, the shrink choice and FileName, which is "" for plain paper.
            myObj.PrintInfoSetting(spread, sheetIndex, Header, False, Not chkNotShrinkToFit.Checked, FileName)

            ' A sheet that is one image cell (scans, tablet and app images) prints the image
            ' itself at full size on paper, rather than the cell shrunk to the screen.
            Dim imgPage As Image = TryCast(sheet.Cells(0, 0).Value, Image)
            Dim span = sheet.GetSpanCell(0, 0)
            ' A sheet counts as an image page only when cell (0,0) is an image cell holding an
            ' Image and its span covers every row and column.
            If imgPage Is Nothing OrElse Not TypeOf sheet.Cells(0, 0).CellType Is FarPoint.Win.Spread.CellType.ImageCellType _
               OrElse span Is Nothing OrElse span.RowCount < sheet.RowCount OrElse span.ColumnCount < sheet.ColumnCount Then
                imgPage = Nothing
            End If

            If Not PDF AndAlso Not viaPdf AndAlso imgPage IsNot Nothing Then
                Call ImagePagePrint(imgPage, lR.FormMyung, pi.Orientation = PrintOrientation.Landscape, copies)
                PageCount += copies
                ' Exit Sub inside Try still runs Finally, so the PrintInfo is restored.
                Exit Sub
            End If

            ' FarPoint counts the pages with the settings just made.
            Dim sheetPages As Integer = spread.GetPrintPageCount(sheetIndex)

            If PDF Then
                ' One PDF file is written per form, so there is one call, and its pages join the
                ' total once.
                spread.SafePrint(spread, sheetIndex)
                PageCount += sheetPages
            ElseIf viaPdf Then
                ' The sheet is written to the file once and the shell prints it copies times. The
                ' total counts each copy.
                spread.SafePrint(spread, sheetIndex)
                For i = 1 To copies
                    Call ProcessPrint(FileName)
                Next
                PageCount += sheetPages * copies
            Else
                For i = 1 To copies
                    spread.SafePrint(spread, sheetIndex)
                Next
                PageCount += sheetPages * copies
            End If
        Finally
            ' These are restored even when printing throws, so the form on screen keeps its own
            ' settings.
            pi.Header = oldHeader
            pi.Footer = oldFooter
            pi.Images = oldImages
            pi.PrintToPdf = oldPrintToPdf
            pi.PdfFileName = oldPdfFileName
        End Try
    End Sub

    ''' <summary>
    ''' Prints an image page through PrintDocument: PrintPage_img draws PrtImg scaled into the page,
    ''' and the footer logo goes centred at the bottom.
    ''' </summary>
    Private Sub ImagePagePrint(img As Image, DocumentName As String, Landscape As Boolean, copies As Integer)
        ' drawLogo draws the logo at natural size, centred across the margin box and just under
        ' its bottom edge. It runs after PrintPage_img because the handlers are added in that
        ' order.
        Dim drawLogo = Sub(sender As Object, e As PrintPageEventArgs)
                           If _footerLogoImage Is Nothing Then Exit Sub
                           Dim b = e.MarginBounds
                           e.Graphics.DrawImage(_footerLogoImage, b.Left + (b.Width - _footerLogoImage.Width) \ 2, b.Bottom, _footerLogoImage.Width, _footerLogoImage.Height)
                       End Sub
        ' The image belongs to the sheet's cell, so it is not disposed here.
        PrtImg = img
        Try
            Using doc As New PrintDocument
                doc.DocumentName = DocumentName
                doc.DefaultPageSettings.Landscape = Landscape
                ' At least one copy goes to the printer even when copies is 0.
                doc.PrinterSettings.Copies = CShort(Math.Max(1, copies))
                AddHandler doc.PrintPage, AddressOf PrintPage_img
                AddHandler doc.PrintPage, drawLogo
                doc.Print()
            End Using
        Catch ex As InvalidPrinterException
            Msg("프린터를 찾을 수 없습니다." & vbCrLf & ex.Message, MessageBoxButtons.OK, 1, "")
        Finally
            ' PrtImg is cleared even on failure, so a later PrintPage_img call with no image set
            ' draws nothing.
            PrtImg = Nothing
        End Try
    End Sub
#End Region
End Class
