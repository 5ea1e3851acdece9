' Opens the EMR screens: the viewer, the patient trip list, viewing requests and their management,
' reading reasons and periods, and the form list. Each method creates a form and hands it the user
' record and an optional chart. It then shows the form either modeless and left open, or modal, in
' which case a result property is read before the form is disposed. EMRPatientTripList also writes
' the connection, workstation record, department records and base path into shared modCommon
' values before the form is shown.
Imports pelnodexModCommon
Imports pelnodexVarSetup.clsVarSetup
Imports MySql.Data.MySqlClient
Imports pelnodexRefInterface

Public Class clsEMRManagement

    ''' <summary>
    ''' Order matters: read rights for the "EMR뷰어" screen are fetched first, the chart is loaded
    ''' before Show, form codes are checked after Show, and a search runs only when a chart was
    ''' actually loaded.
    ''' </summary>
    Public Sub EMRViewer(ByVal ParentForm As Form, ByVal mUsrR As userRecord,
                         Optional ByVal Chart As String = "", Optional ByVal ibymd As String = "",
                         Optional ByVal FormCodes() As String = Nothing, Optional ByVal startYmd As String = Nothing,
                         Optional ByVal endYmd As String = Nothing, Optional ByVal weibgu As String = "")

        '권한이 없으면 권한을 획득한다. (해당화면에 대해서)
        modCommon.authReadFromID(mUsrR, "EMR뷰어", False)

        Dim frm As New frmEMRViewer

        ' The window is placed on another monitor relative to ParentForm only when no saved screen
        ' setting could be loaded.
        If frm.ScreenSettingLoad = False Then
            CsScreen.SetLocation_AnotherMonitor(ParentForm, frm)
        End If

        frm.CurrentUser = mUsrR

        ''원무에서 호출시 전체 기간에 대한 데이터가 없어서
        ''원무에서 환자콤보박스에 선택한 환자만 EMR이 출력되는 문제 해결
        frm.ChartLoading(Chart, ibymd, False, True, True, startYmd, endYmd, False, weibgu)

        frm.Show()

        frm.SelectCheckEvent(FormCodes)

        ' With an empty chart the viewer opens without running a search.
        If frm.ChartRecord.Chart <> "" Then
            frm.cmdSearch.PerformClick()
        End If
    End Sub

    Public Function EMRPatientTripList(ByVal tCon As MySqlConnection, ByVal twsRec As SuRec, ByVal twksRec() As KwaSuRec, Optional ByVal tUsrR As userRecord = Nothing, Optional ByVal tappPath As String = "") As Boolean
        Dim FrmEMRPatientTripList As New FrmEMRPatientTripList

        ' An already active trip list makes this call dispose its new instance and return False
        ' before any shared modCommon value is changed.
        If modCommon.FormActing("frmEMRPatientTripList") Then
            FrmEMRPatientTripList.Dispose()
            Return False
        End If

        ' These assignments replace the process-wide modCommon values used by everything else that
        ' reads them.
        modCommon.DbConnection = tCon
        modCommon.WSREC = twsRec
        modCommon.WorkKwaSuRecords = twksRec

        ' A blank or whitespace-only path falls back to Application.StartupPath.
        If Trim(tappPath) = "" Then
            tappPath = Application.StartupPath
        End If
        modCommon.BasePath = tappPath

        ' AndAlso means tUsrR.Part is read only when PassYn is set, and then only Part "9" may
        ' continue.
        If modCommon.WSREC.PassYn AndAlso Trim(tUsrR.Part) <> "9" Then
            modCommon.Msg("관리자인 경우만 사용 할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
            FrmEMRPatientTripList.Dispose()
            Return False
        End If

        modCommon.TableCreate(modCommon.DbConnection, "", modCommon.WSREC.DBDir, "patienttriplist")


        With FrmEMRPatientTripList
            .ptlUsrR = tUsrR

            ' Clears only the local parameter; the value already stored in ptlUsrR is kept.
            tUsrR = Nothing

            .Left = 0
            .Top = 0

            ' The form is shown only when firstSetting is True, yet the function still returns
            ' True either way.
            If .firstSetting Then
                .Show()
            End If


        End With

        Return True

    End Function

    ''' <summary>
    ''' Modeless: the call returns at once, and any reaction to the request comes through ActDbl.
    ''' </summary>
    Public Sub Request(ByVal mUsrR As userRecord, Optional ByVal Chart As String = Nothing, Optional ByVal ActDbl As Action(Of String, String, String) = Nothing)
        Dim frm As New frm열람요청

        frm.ActDbl = ActDbl

        frm.mUsrR = mUsrR

        If Chart <> "" Then frm.txtChart.ChartLoad(Chart)

        frm.Show()

        frm = Nothing
    End Sub

    ''' <summary>
    ''' Modal variant of Request: blocks until the dialog closes, then disposes it.
    ''' </summary>
    Public Sub ShowDialogRequest(ByVal mUsrR As userRecord, ByVal chart As String, ByVal callBack As Action(Of String, String, String))
        Dim frm As New frm열람요청

        frm.ActDbl = callBack

        frm.mUsrR = mUsrR

        If chart <> "" Then frm.txtChart.ChartLoad(chart)

        frm.ShowDialog()

        frm.Dispose()
        frm = Nothing
    End Sub

    Public Sub Permit(ByVal mUsrR As userRecord)
        Dim frm As New frm열람요청관리

        frm.mUsrR = mUsrR

        frm.Show()
    End Sub

    ''' <summary>
    ''' The reason is read from ReturnSayu after the dialog closes and before it is disposed.
    ''' </summary>
    Public Shared Function GetReadingReason(ByVal Gubun As String) As String
        Dim frm As New frm기초열람사유(Gubun)
        frm.ShowDialog()

        GetReadingReason = frm.ReturnSayu
        frm.Dispose()
    End Function

    Public Shared Function ReadingDateSetting(ByVal Code As String) As Boolean
        Dim frm As New frm기초열람기간(Code)
        frm.ShowDialog()
        ReadingDateSetting = frm.Saved
        frm.Dispose()
    End Function

    ''' <summary>
    ''' The controller is bound to the form before ShowDialog; mUsrR is not passed on.
    ''' </summary>
    Public Sub ShowEMRFormList(ByVal mUsrR As userRecord)
        Dim frm As New FrmEMRFormList

        Dim ctrl As New EMRFormListController(frm)

        frm.ShowDialog()
        frm.Dispose()
    End Sub

End Class
