' Fills a spreadsheet form from one stay-over record and returns its sheet. The constructor binds
' sv to the first sheet of MainSpread and wraps it in sm, so every later write goes through sm by
' cell name. GetSheetView loads the record by key, then SetSheetValues fills each named cell. Its
' helpers turn the stored date, time, code and signature values into display text and images.
Imports pelnodexModCommon

Partial Public Class 외출외박신청서
    Private ReadOnly sm As EMRFormSheetViewMethod
    Private ReadOnly sv As FarPoint.Win.Spread.SheetView

    Public Sub New()
        InitializeComponent()
        sv = MainSpread.Sheets(0)
        sm = New EMRFormSheetViewMethod(sv)
        sm.GridLineClear()
    End Sub

    Public Function GetSheetView(solAuto As Long) As FarPoint.Win.Spread.SheetView
        Dim sol As pelnodexModCommon.StayOverListModel = pelnodexModCommon.StayOverListData.GetModel("*", $"AND sol_auto = {solAuto}")

        ' An auto of 0 means no row matched, so the caller gets Nothing and the sheet is left as
        ' it was.
        If sol.auto = 0 Then Return Nothing

        SetSheetValues(sol)
        Return sv
    End Function

    Private Sub SetSheetValues(sol As pelnodexModCommon.StayOverListModel)
        sm.SetValue("차트번호", sol.chart)
        sm.SetValue("수진자명", sol.suname)
        sm.SetValue("성별/나이", $"{sol.sex}/{sol.age}")
        sm.SetValue("입원일자", modCommon.getDate(sol.ibymd, Date.MinValue).ToString("yyyy-MM-dd"))
        sm.SetValue("병실", BedCodeHelper.GetBsCodeStr(sol.bscode))
        ' An index of "1" marks the first cell; any other value, including blank, marks the
        ' second.
        sm.SetValue(If(sol.index = "1", "외박", "외출"), True)
        sm.SetValue("기간", GetGiganText(sol))
        sm.SetValue("수진자명2", sol.suname)
        sm.SetValue("수진자서명", GetSignImage(sol.patsign))
        sm.SetValue("보호자명", sol.guardianname)
        sm.SetValue("보호자관계", sol.relation)
        sm.SetValue("보호자서명", sol.guardsign)
        sm.SetValue("전화번호", sol.tel)
        sm.SetValue("휴대전화", sol.hptel)
        sm.SetValue("외출/외박사유", sol.reason)
        sm.SetValue("귀원일자", GetReturnTimeText(sol))
        sm.SetValue("담당의사", sol.doctor)
        sm.SetValue("담당의사서명", GetSignImage(sol.doctorsign))
        sm.SetValue("담당간호사", sol.nurse)
        sm.SetValue("담당간호사서명", GetSignImage(sol.nursesign))
        sm.SetValue("담당자", sol.damdang)
        sm.SetValue("담당자서명", GetSignImage(sol.damdangsign))
        sm.SetValue("병원이름", GetHosNameText(sol))
    End Sub

    Private Function GetHosNameText(sol As pelnodexModCommon.StayOverListModel) As String
        Dim saup As Integer = CInt(Val(sol.saup))
        ' Val turns non-numeric text into 0, so a blank or unknown saup gives no name. Only 1 to 4
        ' reach WorkKwaSuRecords.
        If saup < 1 OrElse saup > 4 Then Return Nothing

        Return modCommon.WorkKwaSuRecords(saup).SangHo
    End Function

    Private Function GetGiganText(sol As pelnodexModCommon.StayOverListModel) As String
        ' Each date is joined to its time before parsing. If getDate fails it falls back to
        ' Date.MinValue, which is still formatted.
        Dim from As String = sol.symd & sol.stime
        Dim till As String = sol.eymd & sol.etime

        Dim dteFrom As Date = modCommon.getDate(from, Date.MinValue)
        Dim dteTill As Date = modCommon.getDate(till, Date.MinValue)

        Return $"{GetYmdHmString(dteFrom)}  ~  {GetYmdHmString(dteTill)}"
    End Function

    Private Function GetReturnTimeText(sol As pelnodexModCommon.StayOverListModel) As String
        If sol.rymd = "" Then Return Nothing
        ' A year above 3000 is shown blank, the same as an empty rymd.
        If CInt(Val(Strings.Left(sol.rymd, 4))) > 3000 Then Return Nothing

        Dim dte As Date = modCommon.getDate(sol.rymd & sol.rtime, Date.MinValue)

        Return GetYmdHmString(dte)
    End Function

    Private Function GetYmdHmString(dte As Date) As String
        Return $"{dte:yyyy년 MM월 dd일 HH시 mm분}"
    End Function

    Private Function GetSignImage(buf As Byte()) As Image
        ' A missing buffer leaves the signature cell without an image.
        If buf Is Nothing Then Return Nothing

        Return modCommon.ImgLoad(buf)
    End Function
End Class
