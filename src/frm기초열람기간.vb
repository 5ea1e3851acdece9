' Edits one code's stored year, month and day period and the post-discharge day count. Load fills
' the inputs; apply writes both values back through clsBaseList.Replace, calls BaseListDataRead,
' then sets Saved so the caller can tell apply from exit.
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon.cls열람
Imports pelnodexModels
Partial Public Class frm기초열람기간
    ''' <summary>
    ''' Stays False when closed by the exit button; only the apply handler sets it.
    ''' </summary>
    Friend Saved As Boolean
    Private Code As String
    Private FormLoadChk As Boolean
    Sub New(ByVal Code As String)
        InitializeComponent()
        Me.Code = Code
        Me.Text = "열람" & Code & " 설정"
        Me.pnlTop.Text = Me.Text
        Me.gbYmd.Text = Me.Text
    End Sub

    Private Sub frm기초열람승인일수_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ListLoad()
        Me.FormLoadChk = True
    End Sub
    Private Sub ListLoad()
        Dim year As Integer, month As Integer, day As Integer
        GetDate_Reading(Code, year, month, day)
        Me.iiYear.Value = year
        Me.iiMonth.Value = month
        Me.iiDay.Value = day
        Me.ii퇴원후기간.Value = BaseListR.기간.퇴원후기간_일
    End Sub
    Private Sub btn적용_Click(sender As Object, e As EventArgs) Handles btn적용.Click
        Dim year As Integer = Me.iiYear.Value, month As Integer = Me.iiMonth.Value, day1 As Integer = Me.iiDay.Value
        ' Stored as comma-joined text, so year 1, month 6, day 0 becomes "1,6,0".
        Dim str As String = year & "," & month & "," & day1
        clsBaseList.Replace("열람", Code, str)
        clsBaseList.Replace("기간설정", "퇴원후기간_일", ii퇴원후기간.Value)
        ' Runs after both Replace calls, so it reads both new values.
        BaseListDataRead()
        Saved = True
        Me.Close()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
