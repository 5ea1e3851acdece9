' Checks that the host entry clsEMRManagement.EMRViewer opens a viewer on the given chart and
' fills in the patient's chart, name and birthday, for a user with view and print rights.
Imports pelnodexVarSetup.clsVarSetup

Public Class EMRViewerStartTests
    <Fact>
    Public Sub TheHostEntryOpensTheViewerOnThePatient()
        TestDb.Open()
        TestDb.Exec("REPLACE INTO hosp.member (user_id, user_name, user_part, user_etc7) VALUES ('tester', '시험자', '9', '9')")
        TestDb.Exec("REPLACE INTO hosp.userauth (ua_userid, ua_program, ua_select, ua_print) VALUES ('tester', 'EMR뷰어', '1', '1')")
        TestDb.Exec("DELETE FROM hosp.wj WHERE wj_chart = '00000077'")
        TestDb.Exec("INSERT INTO hosp.wj (wj_chart, wj_suname, wj_sex, wj_birthday) VALUES ('00000077', '김환자', '2', '19700505')")
        Using answer As New DialogAnswer(DialogResult.OK)
            Call New clsEMRManagement().EMRViewer(Nothing, New userRecord With {.ID = "tester"}, "00000077")
        End Using
        ' The viewer is still open after the call, so it is found among the open forms; Single
        ' also fails if none or several are open.
        Dim viewer = Application.OpenForms.OfType(Of frmEMRViewer).Single()
        Try
            Assert.Equal("00000077", viewer.txtChart.Text)
            Assert.Equal("김환자", viewer.txtSuname.Text)
            ' The stored eight-digit birthday is expected to show with dashes.
            Assert.Equal("1970-05-05", viewer.txtBirthday.Text)
        Finally
            viewer.Close()
        End Try
    End Sub
End Class
