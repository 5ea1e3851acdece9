' Tests approving and rejecting reading requests in frm열람요청관리. The constructor resets one pending
' request (re_permit '0') for each of two charts. OpenTicked shows the form as user boss and ticks
' only one chart's row. Approval stores permit 1, the end time from dtiPermit and the approver
' while the other chart stays pending, and rejection stores 2 and the chosen reason.
Imports pelnodexVarSetup.clsVarSetup

Public Class ReadingPermitTests
    Public Sub New()
        TestDb.Open()
        TestDb.Exec("DELETE FROM hosp.reading WHERE re_chart IN ('00000301', '00000302')")
        For Each chart In {"00000301", "00000302"}
            TestDb.Exec("INSERT INTO hosp.reading (re_chart, re_request_id, re_request_symd, re_request_eymd, re_request_inymd, re_request_indate, re_permit, re_dc) " &
                        "VALUES (@p0, 'nurse', '20261101', '20261130', DATE_FORMAT(NOW(), '%Y%m%d'), DATE_FORMAT(NOW(), '%Y%m%d%H%i%s'), '0', '0')", chart)
        Next
    End Sub

    ''' <summary>Opens the management form as clsEMRManagement.Permit does and ticks the row of the chart.</summary>
    Private Shared Function OpenTicked(chart As String) As frm열람요청관리
        Dim frm As New frm열람요청관리 With {.mUsrR = New userRecord With {.ID = "boss"}}
        frm.Show()
        ' Pending messages are pumped after Show so the form's loading runs before the grid is
        ' read.
        Application.DoEvents()
        With frm.sprList.Sheets(0)
            For r = 0 To .RowCount - 1
                ' The row of the given chart is set to True and every other row to False, so only
                ' one request is acted on.
                .Cells(r, .Columns("C").Index).Value = (.Cells(r, .Columns("차트번호").Index).Value = chart)
            Next
        End With
        Return frm
    End Function

    Private Shared Function Request(chart As String) As DataRow
        Return TestDb.Rows("SELECT * FROM hosp.reading WHERE re_chart = @p0", chart).Rows(0)
    End Function

    <Fact>
    Public Sub ApproveSetsThePeriodAndRejectStoresTheReason()
        Using frm = OpenTicked("00000301")
            frm.btn승인.PerformClick()
            Assert.Equal("1", Request("00000301")("re_permit"))
            Assert.Equal(Format(frm.dtiPermit.Value, "yyyyMMddHHmmss"), Request("00000301")("re_permit_edate"))
            Assert.Equal("boss", Request("00000301")("re_permit_id"))
            Assert.Equal("0", Request("00000302")("re_permit"))
        End Using
        Using frm = OpenTicked("00000302")
            frm.cmbSayu.Text = "기간 초과"
            frm.btn거절.PerformClick()
            Assert.Equal("2", Request("00000302")("re_permit"))
            Assert.Equal("기간 초과", Request("00000302")("re_permit_sayu"))
        End Using
    End Sub
End Class
