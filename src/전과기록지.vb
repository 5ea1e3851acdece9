' Fills a single spreadsheet form sheet with one record looked up by its key and returns that
' sheet to the caller. The constructor binds the Spread control's first sheet to an
' EMRFormSheetViewMethod helper and clears its grid lines. GetSheetView then loads the record and
' passes it to SetSheetValues, which looks up patient and doctor data and writes the values into
' named cells through the helper.
Imports pelnodexModels
Imports pelnodexModCommon
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Partial Public Class 전과기록지
    Private ReadOnly sm As EMRFormSheetViewMethod
    Private ReadOnly sv As FarPoint.Win.Spread.SheetView

    Sub New()

        ' Visual Studio 디자이너에서 이 호출이 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        sv = Me.Spread.Sheets(0)
        sm = New EMRFormSheetViewMethod(sv)
        sm.GridLineClear()
    End Sub

    Public Function GetSheetView(bshAuto As Long) As FarPoint.Win.Spread.SheetView
        Dim bsh = BshData.GetModel("*", $"AND bsh_auto = {bshAuto}")

        ' A zero auto key means nothing was loaded, so the sheet is left unfilled and callers must
        ' handle Nothing.
        If bsh.auto = 0 Then Return Nothing
        Call SetSheetValues(bsh)
        Return sv
    End Function

    Private Function GetSignImage(emrSignAuto As String, jinchal As String, ymd As String) As Image
        Dim retImage As Image = clsSign.GetEmrSignImage(emrSignAuto)
        ' The doctor's stored sign for that date is used only when the EMR sign lookup returns
        ' Nothing.
        If retImage Is Nothing Then retImage = DoctorData.GetSignImage(jinchal, ymd)
        Return retImage
    End Function

    Private Sub SetSheetValues(bsh As BshModel)
        Dim wjModel As WjModel
        Dim doctorModel As DoctorModel
        Dim iAge As Integer
        Dim RequestSign As Image
        Dim TransferSign As Image
        Dim rowIndex As Integer

        sv.FpSpread.SuspendLayout()

        wjModel = WjData.GetModel(bsh.Chart, "wj_suname, wj_sex, wj_birthday", Nothing, False)
        doctorModel = DoctorData.GetModel("doctor_saup", DoctorData.GetWhereSql_InDoctor(bsh.Ymd, bsh.Jinchal))
        ' Val reads only the leading digits of the first three characters, so any unit text after
        ' the number is dropped.
        iAge = Val(Strings.Left(AgeCalculate(bsh.Ymd, wjModel.birthday), 3))

        sm.SetValue("수진자명", wjModel.suname)
        sm.SetValue("차트번호", bsh.Chart)
        sm.SetValue("성/나이", $"{wjModel.sex}/{iAge}")
        sm.SetValue("병실", BedCodeHelper.GetBsCodeStr(bsh.bscode))
        sm.SetValue("의뢰일자", sFormat(bsh.Ymd, "0000-00-00"))
        sm.SetValue("Transfer To", jinchalMyungSeek(bsh.Jinchal, bsh.Ymd, ""))
        sm.SetValue("From", jinchalMyungSeek(bsh.fromjinchal, bsh.Ymd, ""))
        sm.SetValue("입원일자", sFormat(bsh.ibymd, "0000-00-00"))
        sm.SetValue("RequestDoctor", doctorNameSeek(bsh.fromjinchal, bsh.Ymd))
        sm.SetValue("TransferDoctor", doctorNameSeek(bsh.jinchal, bsh.Ymd))

        RequestSign = GetSignImage(bsh.RequestEMRSignAuto, bsh.fromjinchal, bsh.Ymd)
        TransferSign = GetSignImage(bsh.TransferEMRSignAuto, bsh.jinchal, bsh.Ymd)

        sm.SetValue("RequestDoctorSign", RequestSign)
        sm.SetValue("TransferDoctorSign", TransferSign)
        rowIndex = sm.SetValue("Request", bsh.request)
        ' Preferred height is held to at least 280, then enlarged by 10%. For example, a preferred
        ' height of 200 gives 280 * 1.1 = 308.
        sv.Rows(rowIndex).Height = Clamp(sv.GetPreferredRowHeight(rowIndex), 280, 9999) * 1.1

        rowIndex = sm.SetValue("Transfer", bsh.reply)
        ' Same rule as the request row, but with a floor of 460.
        sv.Rows(rowIndex).Height = Clamp(sv.GetPreferredRowHeight(rowIndex), 460, 9999) * 1.1


        ' The saup value from the doctor lookup is converted with Val and used as the index into
        ' WorkKwaSuRecords.
        sm.SetValue("병원명칭", WorkKwaSuRecords(Val(doctorModel.saup)).SangHo)

        sv.FpSpread.ResumeLayout()

    End Sub
End Class
