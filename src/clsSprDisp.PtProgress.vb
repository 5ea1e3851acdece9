' Renders physical-therapy records onto a FarPoint Spread sheet as chart pages: a therapy-order
' list with per-row status, times and signature images, and a therapy progress-note report. For
' the report, ptProgressFormDisplay reads the ptprogress table for the current patient and date
' range. It can drop notes whose linked chart entry, looked up by TryGetChYuJin, does not match a
' requested type or exam value. It groups the remaining notes by date and hands each group to
' ptProgressFormDisplay_sub, after ptProgressFormHeaderDisplay has reset the sheet to an eight-row
' frozen header. Body rows are appended by growing RowCount, so the header must be drawn first,
' and the header and body column spans must stay aligned. When no spread is passed, one is built
' here and printed at the end.
Option Strict Off
Option Explicit On

Imports pelnodexModCommon.modCommon
Imports pelnodexModels.clsEMRDocForm
Imports pelnodexModels.clsEMRDocStructure
Imports pelnodexModels.clsEMRTag
Imports pelnodexModels.clsEMRTran
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports pelnodexModComSpread.modComSpread
Imports MySql.Data.MySqlClient
Imports ConvenientLib

Partial Public Class clsSprDisp
    '진료사용자 와 환자정보
    '물리치료 양식
    '읽어온 데이터를 화면에 출력하는 루틴 기타 예약사항은 있다면 바로 출력
    Private Sub physicaltherapyFormDisplay_sub(ByVal sprObj As FarPoint.Win.Spread.FpSpread, ByVal optR() As emrPhysicalTherapyRecord, ByVal JobDic As Dictionary(Of String, String))
        ' Fills one sheet row per record of optR starting at index 1, so element 0 is never read.
        ' The date, detail-category and ward/outpatient cells are repeated only when they change
        ' from the previous record, and a bottom border closes the final row. dispState carries
        ' the spread and current row to ApplyBorders, which is invoked after each record's row is
        ' complete and once more after a note row.
        Dim dispState As New DisplayState(Nothing)
        dispState.Spread = sprObj
        sprObj.SuspendLayout()
        Dim strOldymd As String = "" '이전 날짜값
        Dim strOldweib As String = "" '이전 위배구분값
        Dim strOldSebu As String = "" '이전 세부구분값
        Dim IsChYuhyungForce As Boolean = False 'ch에 유형이 있으면 참
        ' Bound to this dispState instance, so each Invoke works on whatever dispState.Row holds
        ' at that moment.
        Dim ImageEndCell As New VoidCallback(AddressOf dispState.ApplyBorders)
        With sprObj.ActiveSheet
            If Not optR Is Nothing Then
                ' An array holding only the unused slot has UBound 0 and adds no rows; a Nothing
                ' array skips the loop, but layout is still resumed below.
                For i As Integer = 1 To UBound(optR)
                    '라인의 증가
                    .RowCount += 1
                    dispState.Row = .RowCount - 1
                    With optR(i)
                        Dim dispid As String = ""
                        Dim dispTime As String = ""
                        Dim dchuystime As String = ""
                        Dim dchueatime As String = ""
                        Dim dispSTime As String = ""
                        Dim dispHaru As String = ""
                        Dim strActResult As String = ""
                        Dim tmpSignImage As System.Drawing.Image = Nothing
                        ' The row's operator is the plug-in processor when set, else the
                        ' chart-order processor. It is cleared later for incomplete or unprocessed
                        ' rows, so no signature is loaded for them.
                        dispid = IIf(.PlopUser = "", .ChOpUser, .PlopUser)  ''플러그인 처리자 값이 없으면 차트오더 처리자 값
                        ' dispHaru stays blank only when PlChk was empty, and that blank later
                        ' makes the count column show the remaining count instead of a 1/0 flag.
                        ' The empty case also copies ChChk into PlChk so the status check below
                        ' sees it.
                        Select Case .PlChk  ''플러그인 반영여부 값에 따라서 반영
                            Case ""
                                .PlChk = .ChChk '빈값일경우 chk값으로 대체
                            Case "1"
                                dispHaru = "1"
                            Case Else
                                dispHaru = "0"
                        End Select
                        '처리 컬럼 결정
                        Select Case .ChmCodeGubun
                            Case "M"
                                strActResult = "[묶음]"
                            Case Else
                                ' Equal ordered and done counts mark the order as not completed.
                                ' For example, Chilto 2 and ChHaesu 2 give 0, so the row reads 미완료
                                ' with no operator.
                                If .Chilto - .ChHaesu = 0 Then
                                    strActResult = "미완료"
                                    dispid = ""
                                Else
                                    ' The cases are compared with PlChk as text, so only "1"
                                    ' counts as processed and a blank is 미처리.
                                    Select Case .PlChk
                                        Case 1
                                            strActResult = "처  리"
                                        Case Is <> 1
                                            strActResult = "미처리"
                                            dispid = ""
                                    End Select
                                End If
                        End Select
                        '사인 이미지 가져옴
                        If dispid <> "" Then
                            ' dispTime and the image come from the operator's registered
                            ' signature. When Setup240 and the first character of Setup232 are
                            ' both Y, the image is replaced by the signature stored on the record
                            ' in PlopSign, while dispTime keeps the loaded value.
                            If SignLoad_member(dispid, dispTime, tmpSignImage, DicUserSign) Then
                                If UCase(WSREC.Setup240) = "Y" And UCase(Mid(WSREC.Setup232, 1, 1)) = "Y" Then
                                    tmpSignImage = Nothing
                                    EMRSignRead(.PlopSign, tmpSignImage)
                                End If
                            End If
                        End If
                        '시간계산
                        dchuystime = Mid(.PlsTime, 9, 4)
                        dchueatime = Mid(.PleTime, 9, 4)
                        If dchuystime <> "" And dchueatime <> "" Then
                            dispSTime = Mid(dchuystime, 1, 2) & ":" & Mid(dchuystime, 3, 2) & " ~ " & Mid(dchueatime, 1, 2) & ":" & Mid(dchueatime, 3, 2)
                        Else
                            If Trim(.ChValues) <> "" Then
                                dispSTime = Left(.ChValues, 5) & " ~ " & Mid(.ChValues, 6)
                            End If
                        End If
                        '날짜 프린트
                        If strOldymd <> .ChYmd Then
                            AddSpanSet(sprObj.ActiveSheet, dispState.Row, 1, 1, 5, vbFormat(.ChYmd, "0000-00-00"), Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Top)
                            strOldymd = .ChYmd
                            '참고
                            If .GdChamgo <> "" Then
                                AddSpanSet(sprObj.ActiveSheet, dispState.Row, 14, 1, 3, "*참고*", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Top)
                                sprObj.ActiveSheet.Cells(dispState.Row, 17).CellType = New FarPoint.Win.Spread.CellType.TextCellType With {.Multiline = True, .WordWrap = True}
                                AddSpanSet(sprObj.ActiveSheet, dispState.Row, 17, 1, 15, .GdChamgo, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Top)
                                sprObj.ActiveSheet.Rows(dispState.Row).Height = sprObj.ActiveSheet.GetPreferredRowHeight(dispState.Row)
                                IsChYuhyungForce = True
                            End If
                        End If
                        ' strOldSebu briefly holds the looked-up display name for the cell, which
                        ' is blank for codes absent from JobDic. It is then set back to the raw
                        ' code, because the next comparison is against ChSebuGubun.
                        If strOldSebu <> .ChSebuGubun Then
                            If JobDic.ContainsKey(.ChSebuGubun) Then
                                strOldSebu = JobDic(.ChSebuGubun)
                            Else
                                strOldSebu = ""
                            End If
                            AddSpanSet(sprObj.ActiveSheet, dispState.Row, 6, 1, 6, strOldSebu, Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Top)
                            strOldSebu = .ChSebuGubun
                        End If
                        If strOldweib <> .GdWeibgu Then
                            AddSpanSet(sprObj.ActiveSheet, dispState.Row, 12, 1, 2, .GdWeibgu, Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Top)
                            strOldweib = .GdWeibgu
                        End If
                        '참고
                        If IsChYuhyungForce Then
                            ImageEndCell.Invoke()
                            sprObj.ActiveSheet.RowCount += 1
                            dispState.Row += 1
                            IsChYuhyungForce = False
                        End If
                        AddSpanSet(sprObj.ActiveSheet, dispState.Row, 14, 1, 3, strActResult, Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                        AddSpanSet(sprObj.ActiveSheet, dispState.Row, 17, 1, 15, .ChMyung, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
                        ' Bundle rows only get a shaded background across columns 14–48, with no
                        ' count, time or signature.
                        If .ChmCodeGubun = "M" Then
                            sprObj.ActiveSheet.Cells(dispState.Row, 14, dispState.Row, 48).BackColor = Color.FromArgb(255, 224, 192)
                        Else
                            ' A blank dispHaru shows the remaining count, so Chilto 3 and ChHaesu
                            ' 1 display 2; otherwise the 1 or 0 derived from PlChk is shown.
                            If dispHaru = "" Then
                                AddSpanSet(sprObj.ActiveSheet, dispState.Row, 32, 1, 2, CInt(.Chilto - .ChHaesu), Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                            Else
                                AddSpanSet(sprObj.ActiveSheet, dispState.Row, 32, 1, 2, dispHaru, Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                            End If
                            If dispSTime <> "" Then
                                AddSpanSet(sprObj.ActiveSheet, dispState.Row, 34, 1, 7, dispSTime, Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                            End If
                            AddSpanSet(sprObj.ActiveSheet, dispState.Row, 41, 1, 5, dispTime, Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                            If Not tmpSignImage Is Nothing Then ImageSet(sprObj.ActiveSheet, dispState.Row, 46, 1, 3, tmpSignImage)
                        End If
                        ImageEndCell.Invoke()
                    End With
                Next
                ' Bottom line across columns 1–48 of the last row, drawn only when optR is not
                ' Nothing.
                BorderSet(sprObj.ActiveSheet, .RowCount - 1, 1, .RowCount - 1, 48, Nothing, False, False, False, True)
            End If
        End With
        If Not sprObj Is Nothing AndAlso Not sprObj.IsDisposed Then sprObj.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Reads the type and exam values of one chart entry by its ch_auto key, from a table named ch
    ''' plus the first six characters of ymd. Returns False with both ByRef values untouched when no
    ''' row exists. NULL columns come back as blank strings through the &amp; "" concatenation.
    ''' </summary>
    Private Function TryGetChYuJin(ByVal chAuto As Long, ByVal ymd As String, ByRef yuhyung As String, ByRef jinchal As String) As Boolean
        Dim gtable As String = String.Format("ch{0}", Left(ymd, 6))
        Dim sql As String = String.Format("SELECT ch_yuhyung, ch_jinchal FROM {0} WHERE ch_auto = {1}", gtable, chAuto)
        ' Using closes the reader whether or not a row was found.
        Using dtReader As MySqlDataReader = MyReader(DbConnection, sql, WSREC.DBDir)
            If dtReader.Read Then
                yuhyung = Trim(dtReader("ch_yuhyung") & "")
                jinchal = Trim(dtReader("ch_jinchal") & "")
                Return True
            End If
        End Using
        Return False
    End Function

    '물리치료 경과기록 데이터 읽어 화면출력
    Public Function ptProgressFormDisplay(ByVal sprObj As FarPoint.Win.Spread.FpSpread, ByVal Symd As String, ByVal Eymd As String, Optional ByVal Weibgu As String = "", Optional ByVal yuhyung As String = Nothing, Optional ByVal jinchal As String = Nothing) As Boolean
        ' The type filter is on only for values of 4 and up (Val of blank or text is 0), and the
        ' exam filter only for a non-empty string. With neither filter on, TryGetChYuJin is never
        ' called.
        Dim pmyYuhyung = Val(yuhyung) >= 4
        Dim pmyJinchal = Not String.IsNullOrEmpty(jinchal)
        ' Set when a note is dropped by the filters. If that note is the last row, the block after
        ' the loop then still outputs the notes gathered so far.
        Dim ChYuJinResult = False
        Dim sql As String
        ''=================================
        sql = " SELECT * FROM ptprogress "
        ' The date range is inclusive and compared as text, so Symd and Eymd must share pp_ymd's
        ' fixed-width digit format. Rows with pp_dc = '1' are excluded, and the date ordering is
        ' what the grouping below depends on.
        sql += vbLf + " WHERE pp_chart = '" & MySqlHelper.EscapeString(PatientRecord.Chart & "") & "' "
        sql += vbLf + " AND pp_ymd >= '" & MySqlHelper.EscapeString(Symd & "") & "' "
        sql += vbLf + " AND pp_ymd <= '" & MySqlHelper.EscapeString(Eymd & "") & "' "
        ' The ward filter applies only when Weibgu parses to a positive number; blank or zero
        ' means all wards.
        If Val(Weibgu) > 0 Then
            sql += vbLf + " AND pp_weibgu = '" & MySqlHelper.EscapeString(Weibgu & "") & "' "
        End If
        sql += vbLf + " AND pp_dc <> '1' "
        sql += vbLf + " ORDER BY pp_ymd "
        Dim dtReader As DataTable = My_SELECT(DbConnection, sql, WSREC.DBDir)
        ' With no rows, the function returns False before any spread is created or header drawn.
        If dtReader.Rows.Count = 0 Then
            dtReader.Dispose()
            dtReader = Nothing
            Return False
        End If
        Dim opepR() As emrPtProgressRecord = Nothing
        '입력 미리 데이터가 전달된게 없으면 이건 프린터 출력하는 경우
        Dim blnPrint As Boolean = sprObj Is Nothing
        If blnPrint Then SpreadMake(sprObj)
        '헤더출력
        ptProgressFormHeaderDisplay(sprObj, Symd, Eymd)
        Dim ID = 0
        For i As Integer = 0 To dtReader.Rows.Count - 1
            ' Stops with False if the spread is closed while the loop is still running.
            If sprObj Is Nothing OrElse sprObj.IsDisposed Then
                dtReader.Dispose()
                dtReader = Nothing
                Return False
            End If
            Dim currRow = dtReader.Rows(i)
            ' The next row is peeked at to detect the last note of a date.
            Dim nextRow As DataRow = Nothing
            If i < dtReader.Rows.Count - 1 Then
                nextRow = dtReader.Rows(i + 1)
            End If
            '배열에 만들어 넣기
            ID = ID + 1
            ReDim Preserve opepR(ID)
            opepR(ID) = New emrPtProgressRecord
            With opepR(ID)
                .chAuto = currRow("pp_chauto")
                .Ymd = Trim(currRow("pp_ymd") & "")
                .Weibgu = Trim(currRow("pp_weibgu") & "")
                .WeibName = "입원"

                ' Ward code 2 is labelled outpatient; any other value, blank included, is labelled
                ' inpatient.
                If Trim(.Weibgu) = "2" Then
                    .WeibName = "외래"
                End If

                .Progress = currRow("pp_progress") & ""
                .ysCode = Trim(currRow("pp_yscode") & "")
                .ysMyung = Trim(currRow("pp_ysmyung") & "")
                .[operator] = Trim(currRow("pp_operator") & "")
                ' Stored signature bytes are kept only when at least 16 bytes long and not the
                ' text "0". Otherwise signFile stays Nothing, and the operator's registered
                ' signature is used when drawing.
                If Not currRow.IsNull("pp_insign") Then
                    .signFile = currRow("pp_insign")
                    If .signFile.Length < 16 Then
                        .signFile = Nothing
                    End If
                    If Not .signFile Is Nothing AndAlso System.Text.Encoding.Default.GetString(.signFile) = "0" Then
                        .signFile = Nothing
                    End If
                End If
            End With

            '유형/진찰 조건 확인
            Dim strPateyuhyung As String = ""
            Dim strPatejinchal As String = ""
            ' A note whose chart entry is not found is kept. AndAlso binds tighter than OrElse, so
            ' a note is dropped when the type filter is on and its type differs, or the exam
            ' filter is on and its exam value differs.
            If pmyYuhyung OrElse pmyJinchal Then
                If TryGetChYuJin(opepR(ID).chAuto, opepR(ID).Ymd, strPateyuhyung, strPatejinchal) Then
                    If pmyYuhyung AndAlso strPateyuhyung <> yuhyung OrElse pmyJinchal AndAlso strPatejinchal <> jinchal Then
                        ' Shrinking the array back removes only this note from the pending group.
                        ID = ID - 1
                        ReDim Preserve opepR(ID)
                        '조건에 맞지 않는 진찰이면 다음
                        ChYuJinResult = True
                        Continue For
                    End If
                End If
            End If
            '초기화
            ChYuJinResult = False
            ' The group is flushed when this is the last row or the next row has another pp_ymd.
            ' If a date's last note is dropped, that date's group stays pending and is printed
            ' with the next date's group; the body routine still labels each date where it
            ' changes.
            If nextRow Is Nothing Then
                ChYuJinResult = True
            ElseIf opepR(ID).Ymd <> Trim(nextRow("pp_ymd") & "") Then
                ChYuJinResult = True
            End If
            '출력 및 초기화 
            If ChYuJinResult Then
                '출력 및 초기화 
                ChYuJinResult = False
                ' Val turns the date digits into a number that the mask splits into 4, 2 and 2
                ' digits with 년, 월 and 일.
                lblProgress_Read(Format(Val(opepR(ID).Ymd), "(0000년 00월 00일)"))   '입력중 출력
                '모아진 정보 출력 
                ptProgressFormDisplay_sub(sprObj, opepR)
                '배열 초기화
                ID = 0
                ' Reset to one empty slot so the next group starts again at index 1.
                ReDim opepR(0)
                '출력영역 초기화 및 화면 반영
                DoEvents(10)
            End If
        Next
        ' Reached with the flag set only when the final row was dropped by the filters; it flushes
        ' the notes still pending.
        If ChYuJinResult Then
            lblProgress_Read(Format(Val(opepR(ID).Ymd), "(0000년 00월 00일)"))   '입력중 출력
            '모아진 정보 출력 
            ptProgressFormDisplay_sub(sprObj, opepR)
            '배열 초기화
            ID = 0
            ReDim opepR(0)
            '출력영역 초기화 및 화면 반영
            DoEvents(10)
        End If
        dtReader.Dispose()
        dtReader = Nothing
        ' In print mode the built sheet is sent to the printer; on screen, the caller's spread
        ' keeps the rows.
        If blnPrint Then SpreadPrint(sprObj, "")
        Return True
    End Function

    '물리치료 경과기록
    '폼을 설정
    Private Sub ptProgressFormHeaderDisplay(ByVal sprObj As FarPoint.Win.Spread.FpSpread, ByVal Symd As String, ByVal Eymd As String)
        ' Sets RowCount to 8 and freezes those rows, discarding any rows already on the sheet, so
        ' it runs once per report before data. The title spans columns 0–38 and the patient box
        ' 40–48, boxed from column 39 on rows 2–4. The column heads on rows 6–7 are DATE 1–6, NOTE
        ' 7–43 and SIGN 44–48.
        sprObj.SuspendLayout()
        With sprObj.ActiveSheet
            .RowCount = 8
            .FrozenRowCount = 8
            .HorizontalGridLine = New GridLine(GridLineType.None)
            .VerticalGridLine = New GridLine(GridLineType.None)
            .PrintInfo.Margin.Left = 0
            .PrintInfo.Margin.Right = 0
            .PrintInfo.Margin.Top = 0
            .PrintInfo.Margin.Bottom = 0
            .PrintInfo.Orientation = PrintOrientation.Portrait ''용지방향
            .PrintInfo.BestFitRows = True
            '   ============병원정보 부분
            .AddSpanCell(2, 0, 2, 39)
            .Cells(2, 0).Value = "물리치료실 경과기록"
            .Cells(2, 0).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(2, 0).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(2, 0).Font = New System.Drawing.Font("돋움", 16, FontStyle.Bold Or FontStyle.Underline)

            .Rows(3).Height = 20
            .Rows(4).Height = 20
            .Rows(5).Height = 20

            .AddSpanCell(2, 40, 1, 5)
            .Cells(2, 40).Value = "Hospital No."
            .Cells(2, 40).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(2, 40).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(2, 40).Font = New System.Drawing.Font("돋움", 9, FontStyle.Bold)

            .AddSpanCell(2, 45, 1, 4)
            .Cells(2, 45).Value = PatientRecord.Chart
            .Cells(2, 45).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(2, 45).HorizontalAlignment = CellHorizontalAlignment.Left

            .AddSpanCell(3, 40, 1, 4)
            .Cells(3, 40).Value = "Name :"
            .Cells(3, 40).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(3, 40).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(3, 40).Font = New System.Drawing.Font("돋움", 9, FontStyle.Bold)

            .AddSpanCell(3, 44, 1, 5)
            .Cells(3, 44).Value = PatientRecord.CSuname
            .Cells(3, 44).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(3, 44).HorizontalAlignment = CellHorizontalAlignment.Left

            .AddSpanCell(4, 40, 1, 4)
            .Cells(4, 40).Value = "Sex / Age :"
            .Cells(4, 40).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(4, 40).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(4, 40).Font = New System.Drawing.Font("돋움", 9, FontStyle.Bold)

            .AddSpanCell(4, 44, 1, 5)
            .Cells(4, 44).Value = PatientRecord.Sex & " / " & PatientRecord.Age
            .Cells(4, 44).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(4, 44).HorizontalAlignment = CellHorizontalAlignment.Left

            ' The print date and requested range sit on row 4, with Symd and Eymd formatted by an
            ' eight-digit mask.
            AddSpanSet(sprObj.ActiveSheet, 4, 1, 1, 5, "출력일자 :", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 4, 6, 1, 6, vbFormat(Now, "yyyy-MM-dd"), Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

            AddSpanSet(sprObj.ActiveSheet, 4, 12, 1, 5, "기록기간 :", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            AddSpanSet(sprObj.ActiveSheet, 4, 17, 1, 12, vbFormat(Symd, "0000년 00월 00일") & "~" & vbFormat(Eymd, "0000년 00월 00일"), Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

            BorderSet(sprObj.ActiveSheet, 2, 39, 4, 48, Nothing, True, True, True, True)
            '    ============공통부분
            .AddSpanCell(6, 1, 2, 6)
            .Cells(6, 1).Value = "DATE"
            .Cells(6, 1).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(6, 1).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(6, 1).Font = New System.Drawing.Font("돋움", 9, FontStyle.Bold)

            .AddSpanCell(6, 7, 2, 37)
            .Cells(6, 7).Value = "N O T E"
            .Cells(6, 7).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(6, 7).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(6, 7).Font = New System.Drawing.Font("돋움", 9, FontStyle.Bold)

            .AddSpanCell(6, 44, 2, 5)
            .Cells(6, 44).Value = "SIGN"
            .Cells(6, 44).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(6, 44).HorizontalAlignment = CellHorizontalAlignment.Center
            .Cells(6, 44).Font = New System.Drawing.Font("돋움", 9, FontStyle.Bold)

            ' Outer box for the column heads, then right edges after columns 6 and 43 to split
            ' DATE, NOTE and SIGN, matching the edges ptProgressFormDisplay_sub draws on each body
            ' row.
            BorderSet(sprObj.ActiveSheet, 6, 1, 7, 48, Nothing, True, True, True, True)
            BorderSet(sprObj.ActiveSheet, 6, 6, 7, 6, Nothing, False, False, True, False)
            BorderSet(sprObj.ActiveSheet, 6, 43, 7, 43, Nothing, False, False, True, False)
        End With
        If Not sprObj Is Nothing AndAlso Not sprObj.IsDisposed Then sprObj.ResumeLayout()
    End Sub

    '물리치료 경과기록 데이터 읽어서 세팅
    Private Sub ptProgressFormDisplay_sub(ByVal sprObj As FarPoint.Win.Spread.FpSpread, ByVal oeppR() As emrPtProgressRecord)
        ' Appends one row per note from index 1, so a group with UBound 0 adds nothing. strymd
        ' starts blank on each call, so each group's first row always carries its date, and later
        ' rows only where the date changes.
        sprObj.SuspendLayout()
        Dim i As Integer
        Dim intRow As Integer
        Dim strymd As String = ""
        With sprObj.ActiveSheet
            If UBound(oeppR) > 0 Then
                For i = 1 To UBound(oeppR)
                    .RowCount += 1
                    intRow = .RowCount - 1
                    If strymd <> Trim(oeppR(i).Ymd) Then
                        AddSpanSet(sprObj.ActiveSheet, intRow, 1, 1, 6, vbFormat(oeppR(i).Ymd, "0000-00-00"), Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                        strymd = Trim(oeppR(i).Ymd)
                    End If
                    Dim tb1 As New FarPoint.Win.Spread.CellType.TextCellType
                    tb1.WordWrap = True
                    tb1.Multiline = True
                    ' The note spans columns 7–42 with wrapped text, and the row is set 10% above
                    ' its fitted height, so 40 becomes 44.
                    .AddSpanCell(intRow, 7, 1, 36)
                    .Cells(intRow, 7).CellType = tb1
                    .Cells(intRow, 7).Value = oeppR(i).Progress
                    .Cells(intRow, 7).VerticalAlignment = CellVerticalAlignment.Top
                    .Cells(intRow, 7).HorizontalAlignment = CellHorizontalAlignment.Left
                    .SetRowHeight(intRow, .GetPreferredRowHeight(intRow) * 1.1)

                    Dim tmpImage As System.Drawing.Image = Nothing
                    ' Without stored signature bytes, the operator's registered signature is
                    ' loaded instead; the sign cell stays empty if neither yields an image.
                    If oeppR(i).signFile Is Nothing Then
                        SignLoad_member(oeppR(i).[operator], Nothing, tmpImage, DicUserSign)
                    Else
                        EMRSignRead(oeppR(i).signFile, tmpImage)
                    End If
                    '사인이미지 입력
                    If Not tmpImage Is Nothing Then
                        .AddSpanCell(intRow, 44, 1, 5)
                        .Cells(intRow, 44).CellType = imgCell_StretchScale
                        .Cells(intRow, 44).Value = tmpImage
                    End If

                    ' A left edge at column 1, right edges at columns 6, 43 and 48, and a bottom
                    ' line across 1–48 give each row the header's grid.
                    BorderSet(sprObj.ActiveSheet, intRow, 1, intRow, 1, Nothing, True, False, False, False)
                    BorderSet(sprObj.ActiveSheet, intRow, 6, intRow, 6, Nothing, False, False, True, False)
                    BorderSet(sprObj.ActiveSheet, intRow, 43, intRow, 43, Nothing, False, False, True, False)
                    BorderSet(sprObj.ActiveSheet, intRow, 48, intRow, 48, Nothing, False, False, True, False)
                    BorderSet(sprObj.ActiveSheet, intRow, 1, intRow, 48, Nothing, False, False, False, True)
                Next
            End If
        End With
        If Not sprObj Is Nothing AndAlso Not sprObj.IsDisposed Then sprObj.ResumeLayout()
    End Sub

End Class
