' Builds the EMR viewer's spreadsheet display for one selected record and keeps the record tabs in
' step with the spreadsheet sheets. FormDisplay_sub reads the form's option controls, optionally
' resets the active sheet, creates a clsSprDisp for the record's chart, and dispatches on the
' trimmed Index and Code pair to one display method. Sheets are tied to tabs by name: a tab's name
' from its fourth character onward, prefixed with "spr", must equal the sheet name, so selecting a
' tab activates the matching sheet in sprList. Closing a tab is cancelled and handed to TabClose.
Imports FarPoint.Win.Spread
Imports garviLin.modEMRStructure
Imports DevComponents.DotNetBar

Partial Public Class frmEMRViewer
    Inherits OfficeForm

#Region "전역변수 선언 "
#End Region


#Region "사용자 지정 함수/프로시져 "
    ''' <summary>
    ''' Returns the called method's result only for branches written with Return; branches that call
    ''' without Return fall through and report True, as does any Index or Code pair that matches no
    ''' case. Index "05" returns the EMRFormFormDisplay result. Eymd defaults to an empty string and
    ''' goes only to the clsSprDisp constructor.
    ''' </summary>
    Private Function FormDisplay_sub(sprObj As FpSpread, oelR As emrListRecord, Optional Eymd As String = "") As Boolean
        'db
        Dim clsExpert As clsSprDisp

        'variable
        Dim ciR As ChartInfo
        Dim sShare As Boolean
        Dim sTrust As String

        Dim sh As SheetView

        ' Stays False only if an exception leaves before the final assignment, because every path
        ' that does not return early sets True.
        FormDisplay_sub = False

        ' When IsAddSheetLater is True the active sheet keeps its rows, columns and widths, so the
        ' display method draws onto it as it stands. Otherwise the sheet is emptied to zero rows
        ' and no frozen rows, with 50 columns each 20 wide.
        If oelR.IsAddSheetLater = False Then
            sh = sprObj.ActiveSheet
            sh.RowCount = 0
            sh.FrozenRowCount = 0
            sh.ColumnCount = 50
            sh.Columns(0, sh.ColumnCount - 1).Width = 20
            sh = Nothing
        End If


        ' The 원본대조필 check goes both to the clsSprDisp constructor and, for Index "04", straight to
        ' CertificateFormDisplay.
        sShare = chk원본대조필.Checked

        ' Maps the radio buttons to a code: optTrust1 gives "1", optTrust2 gives "2", and neither
        ' gives "0". Only the jinryoFormDisplay calls receive it.
        If optTrust1.Checked = True Then
            sTrust = "1"
        ElseIf optTrust2.Checked = True Then
            sTrust = "2"
        Else
            sTrust = "0"
        End If

        ' 임시디렉토리 클리어
        tmpDirectoryClear()


        ' Built fresh on every call from the record's Chart and Ibymd plus Eymd and the share
        ' flag, so no display state carries over between records.
        clsExpert = New clsSprDisp(oelR.Chart, Eymd, oelR.Ibymd, sShare)
        ' Assigned before any dispatch so that each display method called below receives lblCbar
        ' as its progress label.
        clsExpert.ProgressLabel = lblCbar

        ' Index 0 of ciList is read before any branch runs, even for cases that never use ciR.
        ciR = oelR.ciList(0)

        ' Both Index and Code are trimmed before matching, so padded values such as "01 " still
        ' select their case.
        Select Case Trim(oelR.Index)
            Case "01"
                Select Case Trim(oelR.Code)
                    Case "00" ' 외래
                        ' The four check boxes after Jinchal are passed in this order: 주상병만출력,
                        ' 상병출력안함, 초진차트시간표시, 상병구분출력안함.
                        Return clsExpert.FirstChartFormDisplay(sprObj, ciR.Saup, ciR.Ymd, ciR.Weibgu, ciR.Yuhyung, ciR.Jinchal,
                                                               chk주상병만출력.Checked, chk상병출력안함.Checked, chk초진차트시간표시.Checked, chk상병구분출력안함.Checked)

                    Case "01" ' 진료기록지
                        ' When Etc1 equals "월집계" the seventh argument is True and the 진료기록지작성일시보기
                        ' check is replaced by False. Otherwise the seventh argument is False and
                        ' that check box's value is passed. Code "11" below repeats this with the
                        ' eighth argument True instead of False.
                        If oelR.Etc1 = "월집계" Then
                            Return clsExpert.jinryoFormDisplay(sprObj, oelR.sSymd, oelR.sEymd, oelR.Saup, oelR.Weibgu, oelR.Yuhyung, True, False,
                                                               chk미청구항목조회안함.Checked, chk상병출력안함.Checked, chk주상병만출력.Checked,
                                                               chk주요증상출력안함.Checked, oelR.Jinchal, chk참고사항출력안함.Checked, False, chk묶음출력안함.Checked, sTrust)
                        Else
                            Return clsExpert.jinryoFormDisplay(sprObj, oelR.sSymd, oelR.sEymd, oelR.Saup, oelR.Weibgu, oelR.Yuhyung, False, False,
                                                               chk미청구항목조회안함.Checked, chk상병출력안함.Checked, chk주상병만출력.Checked,
                                                               chk주요증상출력안함.Checked, oelR.Jinchal, chk참고사항출력안함.Checked, chk진료기록지작성일시보기.Checked, chk묶음출력안함.Checked, sTrust)
                        End If

                    Case "02" '경과기록지
                        ' Codes "02", "03", "12" and "13" share ProgressDisplay and differ only in
                        ' the "A" or "B" letter and the seventh argument, which is True for "12"
                        ' and "13". Index "03" Code "100" uses it again with "O".
                        Return clsExpert.ProgressDisplay(sprObj, "A", oelR.sSymd, oelR.sEymd, oelR.Weibgu, oelR.Yuhyung, False, oelR.Jinchal)

                    Case "03" '특수문서
                        Return clsExpert.ProgressDisplay(sprObj, "B", oelR.sSymd, oelR.sEymd, oelR.Weibgu, oelR.Yuhyung, False, oelR.Jinchal)

                    Case "04" '간호기록
                        ' Called without Return, so its result is discarded and the function
                        ' reports True.
                        clsExpert.prnFormDisplay(sprObj, "D", oelR.sSymd, oelR.sEymd)

                    Case "05" ' 협진확인서
                        clsExpert.consultFormDisplay(sprObj, CInt(oelR.Auto), oelR.Jinchal)

                    Case "11" ' 진료기록지(입원)
                        If oelR.Etc1 = "월집계" Then
                            Return clsExpert.jinryoFormDisplay(sprObj, oelR.sSymd, oelR.sEymd, oelR.Saup, oelR.Weibgu, oelR.Yuhyung, True, True,
                                                               chk미청구항목조회안함.Checked, chk상병출력안함.Checked, chk주상병만출력.Checked,
                                                               chk주요증상출력안함.Checked, oelR.Jinchal, chk참고사항출력안함.Checked, False, chk묶음출력안함.Checked, sTrust)
                        Else
                            Return clsExpert.jinryoFormDisplay(sprObj, oelR.sSymd, oelR.sEymd, oelR.Saup, oelR.Weibgu, oelR.Yuhyung, False, True,
                                                               chk미청구항목조회안함.Checked, chk상병출력안함.Checked, chk주상병만출력.Checked,
                                                               chk주요증상출력안함.Checked, oelR.Jinchal, chk참고사항출력안함.Checked, chk진료기록지작성일시보기.Checked, chk묶음출력안함.Checked, sTrust)
                        End If
                    Case "12" '경과기록지(입원)
                        Return clsExpert.ProgressDisplay(sprObj, "A", oelR.sSymd, oelR.sEymd, oelR.Weibgu, oelR.Yuhyung, True, oelR.Jinchal)
                    Case "13" '특수문서(입원)
                        Return clsExpert.ProgressDisplay(sprObj, "B", oelR.sSymd, oelR.sEymd, oelR.Weibgu, oelR.Yuhyung, True, oelR.Jinchal)
                    Case "20" '이송기록지
                        clsExpert.TransferNoteDisplay(sprObj, ciR.Auto)
                End Select

            Case "02"
                Select Case Trim(oelR.Code)
                    Case "01" '입퇴원
                        ' Code "01" returns nsFormDisplay's result with "ns", while "01_2" calls
                        ' the same method with "nso" and ignores its result.
                        Return clsExpert.nsFormDisplay(sprObj, oelR.sSymd, oelR.sEymd, "ns", oelR.Yuhyung, oelR.Jinchal)
                    Case "01_2" '이어서
                        clsExpert.nsFormDisplay(sprObj, oelR.sSymd, oelR.sEymd, "nso", oelR.Yuhyung, oelR.Jinchal)
                    Case "02" '퇴원심사
                        ' mdFormDisplay is also used for Code "31" in the Case Else chain, there
                        ' with the fifth argument True, the last argument False and no Return.
                        Return clsExpert.mdFormDisplay(sprObj, oelR.sSymd, oelR.sEymd, oelR.Yuhyung, False, oelR.Jinchal, chk투약주사기록지참고사항.Checked)
                    Case "03" '활력징후기록지
                        clsExpert.vsFormDisplay(sprObj, oelR.sSymd, oelR.sEymd, oelR.Yuhyung, oelR.Jinchal, False)
                    Case "04" '산전환자
                        ' ntpFormDisplay takes the whole record and a flag: False here, True for
                        ' Code "32".
                        clsExpert.ntpFormDisplay(sprObj, oelR, False)
                    Case "05" ' 신생아(간호)
                        clsExpert.ntprFormDisplay(sprObj, oelR.sSymd, oelR.sEymd, oelR.Yuhyung, oelR.Jinchal)
                    Case "06"
                        clsExpert.IOSheetFormDisplay(sprObj, oelR.sSymd, oelR.sEymd, oelR.Yuhyung, oelR.Jinchal)
                    ' The remaining codes are tested one by one on the trimmed Code; a code
                    ' outside this list draws nothing and still reports True.
                    Case Else

                        If Trim(oelR.Code) = "07" Then '인슐린 기록지
                            clsExpert.InsulinFormDisplay(sprObj, oelR.sSymd, oelR.sEymd)
                        ElseIf Trim(oelR.Code) = "21" Then '고위험기록지
                            clsExpert.insFormDisplay(sprObj, ciR.Auto)
                        ElseIf Trim(oelR.Code) = "22" Then '수술(시술)전후간호기록
                            clsExpert.ssaadFormDisplay(sprObj, ciR.Auto)
                        ElseIf Trim(oelR.Code) = "23" Then '수술(시술)환자간호기록
                            clsExpert.ssGanFormDisplay(sprObj, ciR.Ymd, ciR.Yuhyung, oelR.Jinchal)
                        ElseIf Trim(oelR.Code) = "24" Then '간호기록,협진요청내역
                            clsExpert.nsnhFormDisplay(sprObj, ciR.Auto)
                        ElseIf Trim(oelR.Code) = "25" Then
                            clsExpert.StayOverListDisplay(sprObj, ciR.Auto)
                        ElseIf Trim(oelR.Code) = "31" Then '처방전
                            clsExpert.mdFormDisplay(sprObj, oelR.sSymd, oelR.sEymd, oelR.Yuhyung, True, oelR.Jinchal, False)
                        ElseIf Trim(oelR.Code) = "32" Then '중환자
                            clsExpert.ntpFormDisplay(sprObj, oelR, True)
                        ElseIf Trim(oelR.Code) = "50" Then
                            clsExpert.DRGDisplay(sprObj, ciR.Auto)
                        ElseIf Trim(oelR.Code) = "51" Then ' 일반진단의학
                            ' Codes "51" to "54" all call ldlFormDisplay with the record's
                            ' ldlVersion and ciR.Auto, passing 0, 1, 2 and 3 as the last argument
                            ' in that order.
                            clsExpert.ldlFormDisplay(sprObj, oelR.ldlVersion, ciR.Auto, 0)
                        ElseIf Trim(oelR.Code) = "52" Then ' 일반진단의학
                            clsExpert.ldlFormDisplay(sprObj, oelR.ldlVersion, ciR.Auto, 1)
                        ElseIf Trim(oelR.Code) = "53" Then ' 일반진단의학
                            clsExpert.ldlFormDisplay(sprObj, oelR.ldlVersion, ciR.Auto, 2)
                        ElseIf Trim(oelR.Code) = "54" Then ' 일반진단의학
                            clsExpert.ldlFormDisplay(sprObj, oelR.ldlVersion, ciR.Auto, 3)
                        ElseIf Trim(oelR.Code) = "RR" Then
                            clsExpert.RRDisplay(sprObj, ciR.Auto, oelR.Seq)
                        End If
                End Select

            Case "03"
                Select Case Trim(oelR.Code)
                    Case "10" '지원기록
                        clsExpert.jiwonFormDisplay(sprObj, "01", oelR.sSymd, oelR.sEymd, oelR.Weibgu, oelR.Yuhyung, oelR.Jinchal)
                    Case "16" '입원지원
                        clsExpert.hjiwonFormDisplay(sprObj, "01", oelR.sSymd, oelR.sEymd, oelR.Weibgu, oelR.Yuhyung, oelR.Jinchal)
                    Case "17" ' 처치
                        clsExpert.CheopFormDisplay(sprObj, ciR.Ymd, ciR.Auto)

                    Case "20" '진단검사결과지
                        clsExpert.jiwonFormDisplay(sprObj, "02", oelR.sSymd, oelR.sEymd, oelR.Weibgu, oelR.Yuhyung, oelR.Jinchal)
                    Case "30" '신체검사결과지
                        clsExpert.jiwonFormDisplay(sprObj, "03", oelR.sSymd, oelR.sEymd, oelR.Weibgu, oelR.Yuhyung, oelR.Jinchal)
                    Case "36" '입원검사결과지
                        clsExpert.hjiwonFormDisplay(sprObj, "03", oelR.sSymd, oelR.sEymd, oelR.Weibgu, oelR.Yuhyung, oelR.Jinchal)

                    Case "40" '물리치료기록
                        clsExpert.physicaltherapyFormDisplay(sprObj, oelR.sSymd, oelR.sEymd, oelR.Weibgu, oelR.Yuhyung, False, oelR.Jinchal)
                    Case "41" '물리치료경과기록
                        clsExpert.ptProgressFormDisplay(sprObj, oelR.sSymd, oelR.sEymd, oelR.Weibgu, oelR.Yuhyung, oelR.Jinchal)
                    Case "46" '일반재활치료확인서
                        clsExpert.physicaltherapyFormDisplay(sprObj, oelR.sSymd, oelR.sEymd, oelR.Weibgu, oelR.Yuhyung, True, oelR.Jinchal)

                    Case "50" '초음파검사결과지
                        clsExpert.jiwonFormDisplay(sprObj, "05", oelR.sSymd, oelR.sEymd, oelR.Weibgu, oelR.Yuhyung, oelR.Jinchal)
                    Case "60"
                        ' Wraps this form's SheetAdd in a DelgSheetAdd delegate so the display
                        ' method can add sheets through the form; Code "101" passes the same
                        ' delegate.
                        clsExpert.ToosukGumsaDisplay(sprObj, oelR, New DelgSheetAdd(AddressOf SheetAdd))

                    Case "70", "71", "72" '상처근관처치
                        ' Chooses the first argument from the untrimmed Code: "70" gives "S", "72"
                        ' gives "A", and any other value, here "71", gives "O".
                        clsExpert.InputDisplay(If(oelR.Code = "70", "S", If(oelR.Code = "72", "A", "O")), sprObj, oelR.sSymd, oelR.sEymd)
                    Case "79" '안처방
                        clsExpert.EyeOpDisplay(sprObj, CLng(oelR.Auto))
                    Case "80" '비식
                        clsExpert.BesikListFormDisplay(sprObj, oelR)
                    Case "81" '식사
                        clsExpert.FoodMMngFormDisplay(sprObj, oelR)
                    Case "90" '원격판독
                        clsExpert.breportFormDisplay(sprObj, oelR)
                    Case "100"
                        Return clsExpert.ProgressDisplay(sprObj, "O", oelR.sSymd, oelR.sEymd, oelR.Weibgu, oelR.Yuhyung, False, oelR.Jinchal)
                    Case "101"
                        Return clsExpert.OperationSubDisplay(sprObj, oelR, ciR.Auto, New DelgSheetAdd(AddressOf SheetAdd))

                End Select
            Case "04"
                ' Index "04" and the other single-call Index branches below ignore Code entirely
                ' and go to one method each.
                clsExpert.CertificateFormDisplay(sprObj, oelR, sShare)
            Case "05"
                ' The only branch that stores a result without returning at once; Exit Function
                ' skips the final True, so this result is what the caller sees.
                FormDisplay_sub = clsExpert.EMRFormFormDisplay(sprObj, oelR, 0)
                With sprObj
                    ' Runs on whichever sheet is active after EMRFormFormDisplay, passing its
                    ' index together with three Nothing arguments.
                    pelnodexModComSpread.clsSpreadPrint.Change_CheckCellImage(sprObj, sprObj.ActiveSheetIndex, Nothing, Nothing, Nothing)
                End With
                Exit Function
            Case "06"
                clsExpert.psyFormDisplay(sprObj, oelR)
            Case "07"
                Select Case Trim(oelR.Code)
                    Case "10"
                        clsExpert.cfDisplay(sprObj, "A1", ciR.Auto)
                    Case "102"
                        clsExpert.cfDisplay(sprObj, "A1_2", ciR.Auto)
                    Case "11"
                        clsExpert.cfDisplay(sprObj, "A2", ciR.Auto)
                    Case "20"
                        clsExpert.cfDisplay(sprObj, "B1", ciR.Auto)
                    Case "202"
                        clsExpert.cfDisplay(sprObj, "B2", ciR.Auto)
                    Case "30"
                        clsExpert.cfDisplay(sprObj, "C1", ciR.Auto)
                    Case "40"
                        clsExpert.cfDisplay(sprObj, "D1", ciR.Auto)
                    Case "401"
                        clsExpert.cfDisplay(sprObj, "D2", ciR.Auto)
                    Case "50"
                        clsExpert.cfDisplay(sprObj, "E1", ciR.Auto)
                    Case "60"
                        clsExpert.cfDisplay(sprObj, "F1", ciR.Auto)
                    Case "70"
                        clsExpert.cfDisplay(sprObj, "G1", ciR.Auto)
                    Case Else
                        ' Codes not listed above fall to cfAddFormDisplay, which receives the raw
                        ' Code together with the record's dates and chart.
                        clsExpert.cfAddFormDisplay(sprObj, oelR.Code, oelR.sSymd, oelR.sEymd, oelR.Chart)
                End Select
            Case "90"
                clsExpert.TabletImageDisplay(sprObj, oelR)
            Case "99"
                clsExpert.appimagesDisplay(sprObj, ciR.Auto)
        End Select

        ' Reached by every branch that did not return early, including Index values that matched
        ' no case.
        FormDisplay_sub = True

    End Function
#End Region

    ''' <summary>
    ''' Changes the active sheet only when the tab's name resolves to an existing sheet; otherwise
    ''' the current sheet stays active.
    ''' </summary>
    Private Sub tabList_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.TabStripTabChangedEventArgs) Handles tabList.SelectedTabChanged
        ' Tab changes raised before FormLoadChk is set are ignored.
        If FormLoadChk = False Then Return
        If e.NewTab Is Nothing Then Exit Sub

        Dim sv As SheetView = GetSheetViewByTabName(e.NewTab.Name)
        If sv IsNot Nothing Then
            sprList.ActiveSheet = sv
        End If
    End Sub


    ''' <summary>
    ''' Returns Nothing instead of throwing: when no sheet matches, or when anything inside the Try
    ''' fails.
    ''' </summary>
    Private Function GetSheetViewByTabName(TabName As String) As SheetView
        Try
            ' Mid is 1-based, so the first three characters are dropped; for example "tab01" gives
            ' "01" and the sheet looked up is "spr01".
            Dim SheetName As String = Mid(TabName, 4)
            ' Checks that a sheet with this name exists before indexing sheets by name, so a
            ' missing sheet yields Nothing.
            If sprList.Sheets.Cast(Of SheetView)().Any(Function(p) p.Name = "spr" & SheetName) Then
                Return sprList.Sheets("spr" & SheetName)
            End If
        Catch
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' Cancelling the default close leaves TabClose in charge of closing the tab item.
    ''' </summary>
    Private Sub tabList_TabItemClose(sender As System.Object, e As DevComponents.DotNetBar.TabStripActionEventArgs) Handles tabList.TabItemClose
        e.Cancel = True
        TabClose(e.TabItem)

    End Sub
End Class
