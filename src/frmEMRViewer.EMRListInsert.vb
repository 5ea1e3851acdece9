' Fills the patient's record list grid: EMRListInsert calls a long series of per-form insert
' routines, each of which queries one kind of record for the current chart and date range and
' queues emrListRecord objects through clsList.dataTableAdd. Which routines run depends on 의치
' (taken from WeibguCode) and on the WSREC and BaseListR settings. After every routine has run,
' the rows of clsList.ResultTable are drawn into sprEMRList as blue group-header rows and one row
' per record, with each record stored in a cell Tag. ToosukInsert and
' jinryoInsert/jinryoListInsert are two of the insert routines; the per-month query in
' jinryoListInsert is merged into a single record per Saup.
Imports pelnodexModCommon
Imports pelnodexModCommon.EmrViewerData
Imports pelnodexModComSpread
Imports pelnodexModels.Cs2002
Imports Newtonsoft.Json

Partial Public Class frmEMRViewer
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "작성된 자료 리스트를 작성한다."
    ''' <summary>
    ''' Batch = False rebuilds the grid from an empty sheet. Batch = True appends below the existing
    ''' rows under a new folder node keyed by chart and search range, so several patients or periods
    ''' can share one grid. The call order below is the display order, because headers are drawn in
    ''' ResultTable row order.
    ''' </summary>
    Private Sub EMRListInsert(ByVal Symd As String, ByVal Eymd As String, Optional ByVal Batch As Boolean = False)
        '-----> 출력순서
        ' 사용자가 정의한 서식명 
        ' 1. 초진차트
        ' 2. 진료기록지
        ' 3. 경과기록지, 임상관찰기록지, I/O, 바이탈사인지(활력징후측정기록지), 간호및처치기록지, 투약주사, 간원서, DRG점검표, 격리강박기록지, 
        '    의사지시기록지, MMSE GDS CDR 
        ' 4. 검사 및 시술기록지/외과수술기록지
        ' 5. 협진기록지, 진단서 관련서식
        ' 6. 간호정보조사지
        ' 7. 원무(입퇴원기록지, 외출외박신청지)
        ' 8. 통합서식
        ' 9. 물리치료서식
        ' 10. 영양관리서식
        ' 11. Nucode환자 관리서식
        Dim 의치 As String = WeibguCode
        ' Only a non-batch call clears the sheet; in batch mode earlier patients' rows must
        ' survive.
        If Batch = False Then
            Me.sprEMRList.Sheets(0).RowCount = 0
        End If
        '--> 초진차트
        FirstChartInsert("초진차트", Symd, Eymd)
        '-->진료기록지
        jinryoInsert("진료기록지", Symd, Eymd)
        '-->경과기록지
        progressListInsert("01", "02", "경과기록지", Symd, Eymd, "A", False)
        ' The fourth argument pairs the progress-note and order entries as "A" and "B", and the
        ' last argument marks the 한방 variants.
        progressListInsert("01", "03", "의사지시기록", Symd, Eymd, "B", False)
        progressListInsert("01", "12", "한방경과기록지", Symd, Eymd, "A", True)
        progressListInsert("01", "13", "한방의사지시기록", Symd, Eymd, "B", True)
        '-->transfernote
        TransferNoteInsert("01", "20", "Transfer Note(입원)", Symd, Eymd)
        '-->PRN
        If 의치 <> "2" Then
            prnListInsert("PRN", Symd, Eymd)
        End If

        '-->협진기록지
        If 의치 <> "2" Then
            consultListInsert("협진기록지", Symd, Eymd)
        End If

        '-->입퇴원간호정보조사지- 간호기록지(입원)
        If 의치 <> "2" Then
            nsListInsert("간호기록지(입원)", Symd, Eymd, "ns")
        End If
        ' MMSE, GDS and CDR are also listed in the <> "2" block with last argument "1". Here they
        ' use "2", so when 의치 is neither "1" nor "2" both variants are queried.
        If 의치 <> "1" Then
            '-->입퇴원간호정보조사지- 간호기록지(외래)
            nsListInsert("간호기록지(외래)", Symd, Eymd, "nso")
            '-->입퇴원간호정보조사지- MMSE/GDS/CDR
            cfListInsert("MMSE", Symd, Eymd, "D1", "2")
            ' The second MMSE form (D2) is listed only when clsSprDisp.MMSED2chk is set; the same
            ' rule is repeated for the "1" variant below.
            If clsSprDisp.MMSED2chk = True Then
                cfListInsert("MMSE2", Symd, Eymd, "D2", "2")
            End If
            cfListInsert("GDS", Symd, Eymd, "E1", "2")
            cfListInsert("CDR", Symd, Eymd, "F1", "2")
        End If
        If 의치 <> "2" Then
            mdInsert("투약주사기록지", Symd, Eymd)
            '-->입퇴원간호정보조사지- 바이탈사인지(활력징후측정기록지)
            vsListInsert("바이탈사인지", Symd, Eymd)
            '-->입퇴원간호정보조사지- 간호및처치기록지
            ntpListInsert("간호및처치기록지", Symd, Eymd, False)
            '-->입퇴원간호정보조사지- 임상관찰기록지
            ntprListInsert("임상관찰기록지", Symd, Eymd)
            '-->I/O Sheet
            IOSheetListInsert("I/O Sheet", Symd, Eymd)
            '-->(당뇨)인슐린서식
            InsulinListInsert("인슐린", Symd, Eymd)
            '-->입/퇴원 간호정보조사지- 입/퇴원간호기록지
            insListInsert("입퇴원간호기록지", Symd, Eymd)
            '-->입/퇴원 간호정보조사지- 입/퇴원기록지
            ssaadListInsert("입퇴원기록지", Symd, Eymd)
            '-->입퇴원간호정보조사지-간원서
            ssganListInsert("간원서", Symd, Eymd)
            '-->입원간호정보조사지-간호력(정신과)
            nsnhListInsert("간호력(정신과)", Symd, Eymd)
            '-->외출외박신청서
            StayOverListInsert("02", "25", "외출외박신청서", Symd, Eymd)
            '-->격리강박기록지
            RestRaintInsert("격리강박기록지", Symd, Eymd)
            '-->낙상관련양식 ,낙상위험도평가도구, 낙상사고 발생보고서
            cfListInsert("낙상위험도평가도구", Symd, Eymd, "A1", "")
            ' A1 and A1_2 are separate form codes, so the two 낙상 assessment versions get separate
            ' queries.
            cfListInsert("낙상위험도평가도구(보바스)", Symd, Eymd, "A1_2", "")
            cfListInsert("낙상사고발생보고서", Symd, Eymd, "A2", "")
            '-->욕창평가도구
            cfListInsert(GetFixedFormTitle("B"), Symd, Eymd, "B1", "")
            ' B2 reuses the B1 title with "v2" appended, so both versions share the
            ' GetFixedFormTitle("B") title text.
            cfListInsert(GetFixedFormTitle("B") & "v2", Symd, Eymd, "B2", "")
            '-->영양불량선별도구
            cfListInsert(GetFixedFormTitle("C"), Symd, Eymd, "C1", "")
            '-->인지기능
            cfListInsert("MMSE", Symd, Eymd, "D1", "1")
            If clsSprDisp.MMSED2chk = True Then
                cfListInsert("MMSE2", Symd, Eymd, "D2", "1")
            End If
            cfListInsert("GDS", Symd, Eymd, "E1", "1")
            cfListInsert("CDR", Symd, Eymd, "F1", "1")
            '-->노인장기요양보험-중증도 판정도구
            cfListInsert("중증도 판정도구", Symd, Eymd, "G1", "")

            '---> 기타양식 추가
            Dim I As Integer, sAddFormCode As String, sAddFormName As String
            If Not BaseListR.공통서식사용여부.cfAddForm Is Nothing AndAlso BaseListR.공통서식사용여부.cfAddForm.Count > 0 Then
                For I = 0 To BaseListR.공통서식사용여부.cfAddForm.Count - 1
                    If BaseListR.공통서식사용여부.cfAddUse(I) = "1" Then
                        sAddFormCode = BaseListR.공통서식사용여부.cfAddForm(I)
                        sAddFormName = AddFormNameSearch(sAddFormCode)
                        cfAddListInsert(sAddFormName, Symd, Eymd, sAddFormCode)
                    End If
                Next
            End If

            '-->DRG점검표
            DRGListInsert("02", "50", "DRG점검표", Symd, Eymd)
            ' The setting is compared after UCase, so "y" and "Y" both enable the DRG forms.
            If UCase(WSREC.Setup104) = "Y" Then
                ' clsDRG is loaded by reflection from pelnodexDRG.dll. Its two table-insert
                ' methods run for the current chart before the four ldrgListInsert calls, whose
                ' last argument selects kinds "0" to "3".
                With DllReflection("pelnodexDRG.dll", "clsDRG")
                    '--> 환자평가표
                    .pneToLdlTableInsert("", ChartRecord.Chart)
                    '--> 패혈증점검표
                    .sepToLdlTableInsert("", ChartRecord.Chart)
                    ldrgListInsert("환자평가표", Symd, Eymd, "0")
                    ldrgListInsert("폐렴점검표", Symd, Eymd, "1")
                    ldrgListInsert("패혈증점검표", Symd, Eymd, "2")
                    ldrgListInsert("체내출혈점검표", Symd, Eymd, "3")
                End With
            End If
        End If

        '----> 약국, 주사, 검사, 영상, 재활, JO ..  처리기록지 모두 포함
        If WSREC.YakukYn = True Then
            JiwonListInsert("약국처리기록", "gd", "01", Symd, Eymd)
            JiwonListInsert("탕제실처리기록", "hgd", "01", Symd, Eymd)
            CheopListInsert("한방첩약", Symd, Eymd)
        End If
        If WSREC.JusasilYn = True Then
            JiwonListInsert("주사실처리기록", "gd", "02", Symd, Eymd)
        End If
        If WSREC.GumsasilYn = True Then
            JiwonListInsert("검사실처리기록", "gd", "03", Symd, Eymd)
            JiwonListInsert("한방검사실처리기록", "hgd", "03", Symd, Eymd)
        End If
        If WSREC.IhakYn = True Then
            physicaltherapyListInsert("물리치료실처리기록", Symd, Eymd, False)
            '물리치료실처리기록 경과기록
            ptprogressInsert("물리치료경과기록", Symd, Eymd)
            JiwonListInsert("한방물리치료실처리기록", "hgd", "02", Symd, Eymd)
        End If
        If WSREC.XrayYn = True Then
            JiwonListInsert("방사선처리기록", "gd", "05", Symd, Eymd)
        End If
        '--> 방사선촬영처리기록지 - 방사선판독기록
        breportListInsert("방사선판독기록", Symd, Eymd)

        '--> 투석실 검사결과
        ToosukInsert("투석실 검사결과", Symd, Eymd, "03", "60")
        ' The first argument ("S", "O" or "A") distinguishes three 검안 input sets that share index
        ' "03" but have codes 70 to 72.
        InputInsert("S", "검안실(기초 및 정밀 검사)", Symd, Eymd, "03", "70")
        InputInsert("O", "검안실(수술 검사)", Symd, Eymd, "03", "71")
        InputInsert("A", "검안실(ARK)", Symd, Eymd, "03", "72")
        EyeOpInsert("03", "79", "검안실(SMILE OP Records)", Symd, Eymd)

        ' Val turns an empty or non-numeric 의치 into 0, so only "2" and higher values skip the 영양
        ' forms.
        If Val(의치) < 2 Then
            '-->영양관리서식
            BesikListInsert("영양실처리기록", Symd, Eymd)
            FoodManagementListInsert("치료식영양관리", Symd, Eymd)

        End If
        progressListInsert("03", "100", "수술경과기록", Symd, Eymd, "O", False)
        OperationSubInsert("03", "101", "수술기록(OP Record)", Symd, Eymd)

        ' The psychotherapy entries are listed only when Setup191 is "3"; each call passes its own
        ' NN treatment code.
        If WSREC.Setup191 = "3" Then
            '-->개인정신치료Ⅰ-Ⅴ
            PsyTherapyInsert("개인정신치료Ⅰ", Symd, Eymd, "NN001")
            PsyTherapyInsert("개인정신치료Ⅱ", Symd, Eymd, "NN002")
            PsyTherapyInsert("개인정신치료Ⅲ", Symd, Eymd, "NN003")
            PsyTherapyInsert("개인정신치료Ⅳ", Symd, Eymd, "NN004")
            PsyTherapyInsert("개인정신치료Ⅴ", Symd, Eymd, "NN005")
            '-->일반/분석집단정신치료, 작업치료
            PsyTherapyInsert("개인정신치료(지지요법)", Symd, Eymd, "NN011")
            PsyTherapyInsert("개인정신치료(심층분석요법)", Symd, Eymd, "NN012")
            PsyTherapyInsert("개인정신치료(집중요법)", Symd, Eymd, "NN013")
            PsyTherapyInsert("일반집단정신치료", Symd, Eymd, "NN021")
            PsyTherapyInsert("분석집단정신치료", Symd, Eymd, "NN022")
            PsyTherapyInsert("집단정신치료(정신치료극)", Symd, Eymd, "NN023")
            PsyTherapyInsert("작업및오락요법", Symd, Eymd, "NN040")
            PsyTherapyInsert("인지행동치료-집단", Symd, Eymd, "NN062")
        End If
        '--> 제증명 발급
        CertiFicateFormListInsert("제증명", Symd, Eymd)
        '-->각종 서식 (수정/작성 가능)
        If UCase(WSREC.Setup153) = "Y" Or UCase(WSREC.Setup244) = "Y" Then
            FormListInsert("EMR서식", Symd, Eymd)
        End If

        '-->Tablet이미지서식
        TabletPatientInsert("90", "01", "Tablet이미지서식", Symd, Eymd)
        '-->Mobile 차트
        AppImagesInsert("모바일이미지차트", Symd, Eymd)

        ' The drawing phase reads clsList.ResultTable, whose rows carry an "elR" record and a
        ' "uniquekey" value filled by the insert routines above.
        With Me.sprEMRList.Sheets(0)
            ' With no rows nothing is drawn, but the final RowCount trim below still runs.
            If clsList.ResultTable.Rows.Count > 0 Then '환자가 발생했다면
                Dim CT As New FarPoint.Win.Spread.CellType.TextCellType
                CT.WordWrap = True : CT.Multiline = True
                Dim rIndex As Integer
                ' rIndex always points at the last used row and is incremented before each write.
                ' Starting at -1 puts the first header on row 0; in batch mode writing starts
                ' after the current last row.
                If Batch = False Then
                    '-----> 아래로 확장표현
                    rIndex = -1
                Else
                    rIndex = .RowCount - 1
                End If
                Dim saveIndex As Integer
                saveIndex = 1
                ' "^" matches no Index & mrfKind combination, so the first record always opens a
                ' header row.
                Dim sIndex As String = "^"
                ' The key joins chart and search range with "|"; the folder row and every child
                ' row created with sNode_SubCreate share it.
                Dim sUniqueKey As String = ChartRecord.Chart & "|" & clsList.Search_Symd & "|" & clsList.Search_Eymd
                If Batch = False Then
                Else
                    rIndex = rIndex + 1 ' 1 Add
                    ' The sheet grows 100 rows at a time when rIndex reaches RowCount; the surplus
                    ' is trimmed at the end.
                    If .RowCount <= rIndex Then .RowCount += 100
                    ' 폴더 만드는 로직
                    pelnodexModComSpread.sNode_Create(Me.sprEMRList.Sheets(0), rIndex, .Columns("I").Index, sUniqueKey, ChartRecord.Suname & "(" & ChartRecord.Chart & ") [" & vbFormat(clsList.Search_Symd, "0000-00-00") & "~" & vbFormat(clsList.Search_Eymd, "0000-00-00") & "]", My.Resources.Plus_mini, My.Resources.Minus_mini)
                    .Cells(rIndex, .Columns("I").Index).ForeColor = Color.White
                    .Cells(rIndex, .Columns("I").Index).BackColor = Color.FromArgb(70, 70, 255)
                    .Cells(rIndex, .Columns("I").Index).Font = New Font("맑은 고딕", 9, FontStyle.Bold Or FontStyle.Italic)
                    .AddSpanCell(rIndex, .Columns("I").Index, 1, .ColumnCount - .Columns("I").Index)
                End If
                For Each row As DataRow In clsList.ResultTable.Rows
                    Dim elR As modEMRStructure.emrListRecord = row.Item("elR")
                    Dim ciR As modEMRStructure.ChartInfo = elR.ciList(0)
                    ' A header is written whenever Index & mrfKind differs from the previous
                    ' row's. Records of one group must therefore be consecutive in ResultTable, or
                    ' the group gets a second header.
                    If sIndex <> elR.Index & elR.mrfKind Then
                        ' Batch mode writes headers from column C instead of I, so group titles
                        ' sit inside the patient folder.
                        saveIndex = If(Batch = False, .Columns("I").Index, .Columns("C").Index)
                        rIndex = rIndex + 1 ' 1 Add
                        If .RowCount <= rIndex Then .RowCount += 100
                        If Batch = True Then
                            '---------> 이름, key값 생성
                            pelnodexModComSpread.sNode_SubCreate(Me.sprEMRList.Sheets(0), rIndex, .Columns("I").Index, sUniqueKey, "")
                        End If
                        .Cells(rIndex, saveIndex).CellType = CT
                        ' A missing mrfKind gives Nothing, which does not equal "SCAN", so such
                        ' records are labeled as non-scan.
                        .Cells(rIndex, saveIndex).Value = EmrViewerData.IndexToString(elR.Index, elR.mrfKind?.ToUpper = "SCAN") '업무에 관련있는것은 변환(ex. 진료 B2 => 진료기록지)
                        .Cells(rIndex, saveIndex).ForeColor = Color.White
                        .Cells(rIndex, saveIndex).BackColor = Color.DodgerBlue
                        .Cells(rIndex, saveIndex).Font = New Font("맑은 고딕", 9, FontStyle.Bold Or FontStyle.Italic)
                        .Cells(rIndex, saveIndex).Locked = True
                        .Cells(rIndex, saveIndex).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                        .AddSpanCell(rIndex, saveIndex, 1, .ColumnCount - saveIndex)
                    End If
                    sIndex = elR.Index & elR.mrfKind
                    ' The unique key is copied from the table row onto the record before the
                    ' record is stored in the grid.
                    elR.UniqueKey = row("uniquekey")
                    rIndex = rIndex + 1 ' 1 Add
                    If .RowCount <= rIndex Then .RowCount += 100
                    If Batch = True Then
                        '---------> 이름, key값 생성
                        pelnodexModComSpread.sNode_SubCreate(Me.sprEMRList.Sheets(0), rIndex, .Columns("I").Index, sUniqueKey, "")
                    End If
                    ' The patient and search range are stamped onto the record. Later code that
                    ' reads the Tag of column C then has the full context without looking up the
                    ' current chart again.
                    elR.Chart = ChartRecord.Chart
                    elR.Suname = ChartRecord.Suname
                    elR.Ibymd = ChartRecord.Ibymd
                    elR.Search_Symd = clsList.Search_Symd
                    elR.Search_Eymd = clsList.Search_Eymd
                    '-----> 서식명(elR.FormMyung 검색)              
                    elR.FormMyung = emrCodeNameSeek(elR.Index, elR.Code, elR.Name, elR)
                    .Cells(rIndex, .Columns("C").Index).Tag = elR
                    .Cells(rIndex, .Columns("서식명칭").Index).Value = elR.FormMyung
                    'Mobile pad 서식의 경우 
                    If elR.Type = "1" Then
                        .Cells(rIndex, .Columns("시작일자").Index).Value = sFormat(elR.Ymd, "0000-00-00")
                    Else
                        .Cells(rIndex, .Columns("시작일자").Index).Value = sFormat(elR.sSymd, "0000-00-00")
                        .Cells(rIndex, .Columns("종료일자").Index).Value = sFormat(elR.sEymd, "0000-00-00")
                    End If
                Next
            End If
            ' Trims the 100-row growth back to the last row holding data, so no blank rows are
            ' left below the list.
            .RowCount = sprEMRList.Sheets(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Lists one record per gd20 row of the chart within the range whose gd_dc is not '1', only
    ''' when 투석오더사용여부 is on. Index and code come from the caller ("03" and "60").
    ''' </summary>
    Private Sub ToosukInsert(ByVal gubunName As String, ByVal symd As String, eymd As String, ByVal index As String, ByVal code As String)
        ' 투석검사결과지
        Dim sSql As String
        If BaseListR.투석실.투석오더사용여부 = True Then
            sSql = " " & vbCrLf &
                   "SELECT gd_auto, gd_suname, gd_ymd, gd_jinchal, gd_saup, gd_weibgu, gd_yuhyung, gd_sex, gd_nai FROM gd20 " & vbCrLf &
                   "WHERE gd_chart = @Chart " & vbCrLf &
                   "AND gd_ymd >= @symd" & vbCrLf &
                   "AND gd_ymd <= @eymd " & vbCrLf &
                   "AND gd_dc <> '1' "
            ' Optional filters follow the same rules as in jinryoListInsert: 외래/입원 code only when
            ' Val > 0, 유형 only when Val >= 4 (e.g. "3" adds no filter, "4" does), and 진찰 only when
            ' non-empty. All parameters are passed even when unused.
            If Val(WeibguCode) > 0 Then sSql += vbCrLf & "AND gd_weibgu = @sWeibgu "
            If Val(YuhyungCode) >= 4 Then sSql += " " & vbCrLf & "AND gd_yuhyung = @sYuhyung "
            If sJinchal <> "" Then sSql += " " & vbCrLf & "AND gd_jinchal = @sJinchal "
            Dim gds = DpQuery(Of pelnodexModels.Cs2002.Gd)(DbConnection, sSql, New With {Key .Chart = ChartRecord.Chart, Key .symd = symd, Key .eymd = eymd, Key .sWeibgu = WeibguCode, Key .sYuhyung = YuhyungCode, Key .sJinchal = sJinchal}, "cs2002")

            For Each gdr In gds
                Dim elR As New modEMRStructure.emrListRecord
                elR.ciList = New List(Of modEMRStructure.ChartInfo)
                ' Each result gets its own ChartInfo, so every 투석 visit is a separate list row. By
                ' contrast, jinryoListInsert folds all dates into one record.
                Dim ciR As New modEMRStructure.ChartInfo With {.Auto = gdr.Auto, .Saup = gdr.Saup, .Chart = ChartRecord.Chart, .Ymd = gdr.Ymd, .Weibgu = gdr.Weibgu, .Yuhyung = gdr.Yuhyung, .Jinchal = gdr.Jinchal}
                elR.ciList.Add(ciR)
                elR.ciSeq = ciR
                elR.Index = index
                elR.Code = code
                elR.Name = "투석실 검사결과"
                elR.Ymd = gdr.Ymd
                elR.sSymd = ciR.Ymd
                elR.sEymd = ciR.Ymd
                ' Type "1" makes the grid show only 시작일자; sSymd and sEymd are both the single
                ' visit date.
                elR.Type = "1"
                elR.Auto = gdr.Auto
                elR.Saup = ciR.Saup
                elR.Chart = ChartRecord.Chart
                elR.Weibgu = WeibguCode
                elR.Yuhyung = YuhyungCode
                elR.Jinchal = sJinchal
                elR.Age = gdr.Nai
                elR.Sex = gdr.Sex
                clsList.dataTableAdd(elR)
            Next
        End If

    End Sub

    ''' <summary>
    ''' GetDic_Saup maps each Saup to a 한방 flag for the range ending at Eymd. An empty map lists
    ''' nothing.
    ''' </summary>
    Private Sub jinryoInsert(ByVal GubunName As String, ByVal Symd As String, ByVal Eymd As String)
        Dim dic = GetDic_Saup(Eymd)
        If dic.Count = 0 Then Return
        For Each Saup In dic.Keys
            ' Val turns "0", empty and non-numeric keys into 0, so those Saup entries are skipped.
            If Val(Saup) < 1 Then Continue For
            Dim sHanbang As Boolean = dic(Saup)
            ' A 한방 Saup gets the "한방" prefix, and CanSelect is checked against that prefixed name.
            ' Either flag value is skipped when its name is not selectable.
            Dim GubunName_Final As String = If(sHanbang = True, "한방", "") & GubunName
            If sHanbang = False AndAlso Not clsList.CanSelect(GubunName_Final, Nothing) Then Continue For
            If sHanbang = True AndAlso Not clsList.CanSelect(GubunName_Final, Nothing) Then Continue For
            ' chk월집계 switches to the monthly variant; otherwise all dates of one Saup are merged
            ' into a single record.
            If chk월집계.Checked Then
                jinryoListInsert_Wol(GubunName_Final, Saup, Symd, Eymd, sHanbang)
            Else
                jinryoListInsert(GubunName_Final, Saup, Symd, Eymd, sHanbang)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Data is split into one table per month ("jr" plus yyyyMM) under a directory chosen by the 한방
    ''' flag with the Saup appended. Every month the range touches is probed, so a range spanning
    ''' three calendar months runs up to three queries.
    ''' </summary>
    Private Sub jinryoListInsert(ByVal GubunName As String, ByVal Saup As String, ByVal Symd As String, ByVal Eymd As String, Optional ByVal tHanbang As Boolean = False)
        Dim Child As String = If(tHanbang, WSREC.MisDir, WSREC.JinryoDir) & Saup
        Dim SymdValue As Date
        Dim EymdValue As Date

        ' Val strips the yyyyMMdd string to a number, and Format inserts dashes so it can become a
        ' Date. The Date is turned back into yyyyMMdd for the query parameters.
        SymdValue = Format(Val(Symd), "0000-00-00")
        EymdValue = Format(Val(Eymd), "0000-00-00")
        Dim sLcalW As String = WeibguCode
        Dim sLcalY As String = YuhyungCode
        Dim sLcalJ As String = sJinchal
        Dim sSaup_Search As String = Saup

        Dim sb As New System.Text.StringBuilder
        Dim test As New List(Of String)
        For Each month As Date In DateUtils.LoopMonthRange(SymdValue, EymdValue)
            Dim sTblname = "jr" & Format(month, "yyyyMM")
            Dim sQuery As String
            ' Months with no table are skipped, so gaps in the data give no error.
            If TableExists(Child, sTblname) Then
                sQuery = String.Format("
SELECT jr_ymd FROM {0}
WHERE jr_saup = @Saup 
AND jr_chart = @Chart 
AND jr_ymd >= @Symd 
AND jr_ymd <= @Eymd 
AND jr_dc <> '1' ", sTblname)
                If Val(sLcalW) > 0 Then
                    sQuery &= String.Format("{0} AND jr_weibgu = @Weibgu ", vbCrLf)
                End If
                If Val(sLcalY) >= 4 Then
                    sQuery &= String.Format("{0} AND jr_yuhyung = @Yuhyung ", vbCrLf)
                End If

                If sLcalJ <> "" Then
                    sQuery &= String.Format("{0} AND jr_jinchal = @Jinchal ", vbCrLf)
                End If
                ' The full Symd to Eymd range is passed to every monthly query; each table then
                ' limits itself to its own month's rows.
                Dim rows = DpQuery(Of String)(DbConnection, sQuery, New With {Key .Saup = sSaup_Search, Key .Chart = ChartRecord.Chart, Key .Symd = SymdValue.ToString("yyyyMMdd"), Key .Eymd = EymdValue.ToString("yyyyMMdd"), Key .Weibgu = sLcalW, Key .Yuhyung = sLcalY, Key .Jinchal = sLcalJ}, Child)
                test.AddRange(rows)
            End If
        Next
        ' No matching dates means no record at all, not an empty one.
        If test.Count = 0 Then Return

        Dim elR As New modEMRStructure.emrListRecord
        elR.ciList = New List(Of modEMRStructure.ChartInfo)

        ' yyyyMMdd strings sort lexically in date order. Duplicate dates are kept, so one date
        ' found in several rows yields several ChartInfo entries.
        For Each row In test.OrderBy(Function(x) x)
            ' Each ChartInfo keeps only Saup, chart and date. Auto and the filter codes are left
            ' empty because the query returns only jr_ymd.
            Dim ciR As New modEMRStructure.ChartInfo With {.Auto = 0, .Saup = Saup, .Chart = ChartRecord.Chart, .Ymd = row, .Weibgu = "", .Yuhyung = "", .Jinchal = ""}
            elR.ciList.Add(ciR)
        Next
        elR.Auto = 0
        elR.Index = "01" '진료기록지
        elR.Code = "01"
        ' Code "11" marks the 한방 variant under the same index "01".
        If tHanbang = True Then elR.Code = "11" '한방진료기록지
        elR.Name = GubunName
        elR.Suname = ChartRecord.Suname
        ' After sorting, the first entry is the earliest date, equal to sSymd.
        elR.Ymd = elR.ciList(0).Ymd
        elR.sSymd = elR.ciList.Min(Function(x) x.Ymd)
        elR.sEymd = elR.ciList.Max(Function(x) x.Ymd)
        ' Type "0" makes the grid show the sSymd to sEymd range instead of a single date.
        elR.Type = "0"
        elR.Auto = 0
        elR.Saup = Saup
        elR.Chart = ChartRecord.Chart
        elR.Weibgu = WeibguCode
        elR.Yuhyung = YuhyungCode
        elR.Jinchal = sJinchal
        clsList.dataTableAdd(elR)
    End Sub


End Class
