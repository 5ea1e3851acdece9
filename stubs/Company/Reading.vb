' Stand-in for the company library pelnodexModCommon (also named cspModCommon/rsModCommon): written from the callers in src/.
' This part: reading control (열람): requests/permits in reading, reasons and periods in baselist, the reading log.
Imports DevComponents.DotNetBar.Controls
Imports pelnodexVarSetup.clsVarSetup

Namespace pelnodexModCommon

    Public Class cls열람

        ''' <summary>One reading request (a row of reading).</summary>
        Public Class ReadingRecord
            Public Auto As String
            Public Chart As String
            Public Request_ID As String
            Public Request_Symd As String
            Public Request_Eymd As String
            Public Request_inDate As String
            Public Request_Sayu As String
            Public Permit As String
            Public Permit_ID As String
            Public Permit_eDate As String
            Public Permit_Sayu As String
        End Class

        Public Shared Function readReadFromDR(dr As DataRow) As ReadingRecord
            Return New ReadingRecord With {
                .Auto = dr("re_auto") & "", .Chart = Trim(dr("re_chart") & ""),
                .Request_ID = Trim(dr("re_request_id") & ""), .Request_Symd = Trim(dr("re_request_symd") & ""),
                .Request_Eymd = Trim(dr("re_request_eymd") & ""), .Request_inDate = Trim(dr("re_request_indate") & ""),
                .Request_Sayu = dr("re_request_sayu") & "", .Permit = Trim(dr("re_permit") & ""),
                .Permit_ID = Trim(dr("re_permit_id") & ""), .Permit_eDate = Trim(dr("re_permit_edate") & ""),
                .Permit_Sayu = dr("re_permit_sayu") & ""}
        End Function

        ''' <summary>The periods ("chart|symd|eymd") of chart the user may read within symd..eymd. Without reading
        ''' control, or for a reading manager (ReadingAuth "9"), that is the whole period. Otherwise: the user's
        ''' approved, unexpired requests, and for inpatient searches (weibgu not "2") the admissions that are
        ''' current or ended no more than 퇴원후기간_일 days ago.</summary>
        Public Shared Function ReadingDays(user As userRecord, chart As String, weibgu As String, Optional symd As String = "", Optional eymd As String = "") As List(Of String)
            Dim list As New List(Of String)
            If Not modCommon.WSREC.UseReading OrElse Trim(user.ReadingAuth & "") = "9" Then
                list.Add(chart & "|" & symd & "|" & eymd)
                Return list
            End If
            Dim add = Sub(s As String, e As String)
                          If Trim(symd & "") <> "" AndAlso s < symd Then s = symd
                          If Trim(eymd & "") <> "" AndAlso (e = "" OrElse e > eymd) Then e = eymd
                          If e = "" OrElse s <= e Then list.Add(chart & "|" & s & "|" & e)
                      End Sub
            Dim now As String = Date.Now.ToString("yyyyMMddHHmmss")
            Dim dt As DataTable = modCommon.SelectParams(modCommon.WSREC.DBDir,
                "SELECT re_request_symd, re_request_eymd FROM reading WHERE re_chart = @chart AND re_request_id = @id AND re_permit = '1' " &
                "AND re_dc <> '1' AND re_permit_edate >= @now ORDER BY re_request_symd", "@chart", If(chart, ""), "@id", If(user.ID, ""), "@now", now)
            For Each r As DataRow In dt.Rows
                add(Trim(r(0) & ""), Trim(r(1) & ""))
            Next
            dt.Dispose()
            If weibgu <> "2" Then
                Dim since As String = Date.Today.AddDays(-modCommon.BaseListR.기간.퇴원후기간_일).ToString("yyyyMMdd")
                dt = modCommon.SelectParams(modCommon.WSREC.DBDir,
                    "SELECT it_ibymd, it_teymd FROM it WHERE it_chart = @chart AND it_dc <> '1' AND (it_teymd = '' OR it_teymd >= @since) ORDER BY it_ibymd",
                    "@chart", If(chart, ""), "@since", since)
                For Each r As DataRow In dt.Rows
                    Dim te As String = Trim(r(1) & "")
                    add(Trim(r(0) & ""), If(te = "", Date.Today.ToString("yyyyMMdd"), te))
                Next
                dt.Dispose()
            End If
            Return list
        End Function

        ''' <summary>The reading period setting code ("승인기간", ...) as years, months and days (baselist 열람).</summary>
        Public Shared Sub GetDate_Reading(code As String, ByRef year As Integer, ByRef month As Integer, ByRef day As Integer)
            Dim dt = modCommon.SelectParams(modCommon.WSREC.DBDir, "SELECT bl_etc1 FROM baselist WHERE bl_gubun = '열람' AND bl_code = @c", "@c", If(code, ""))
            Dim parts = If(dt.Rows.Count > 0, (dt.Rows(0)(0) & "").Split(","c), New String() {})
            dt.Dispose()
            year = If(parts.Length > 0, CInt(Val(parts(0))), 0)
            month = If(parts.Length > 1, CInt(Val(parts(1))), 0)
            day = If(parts.Length > 2, CInt(Val(parts(2))), 0)
        End Sub

        ''' <summary>The reasons of a kind ("열람요청사유", "열람거절사유"): baselist rows bl_myung (reason), bl_etc1 ("1" = default).</summary>
        Public Shared Function GetDT_Sayu(gubun As String) As DataTable
            Return modCommon.SelectParams(modCommon.WSREC.DBDir, "SELECT bl_code, bl_myung, bl_etc1 FROM baselist WHERE bl_gubun = @g ORDER BY bl_code + 0, bl_code", "@g", If(gubun, ""))
        End Function

        ''' <summary>Fills a combo with the reasons of a kind (cleared first when reload) and shows the default one.</summary>
        Public Shared Sub ComboSet_Sayu(combo As ComboBoxEx, gubun As String, reload As Boolean)
            If reload Then combo.Items.Clear()
            Dim dt = GetDT_Sayu(gubun)
            For Each r As DataRow In dt.Rows
                Dim sayu As String = Trim(r("bl_myung") & "")
                csCombo.ItemsAdd(combo, sayu, sayu)
                If Trim(r("bl_etc1") & "") = "1" Then combo.Text = sayu
            Next
            dt.Dispose()
        End Sub

        ''' <summary>Logs an action on a request: "A" request, "D" delete, "P" permit, "R" refuse.</summary>
        Public Shared Sub ReadingLogSave(gubun As String, auto As Integer, userId As String, sayu As String)
            modCommon.ExecParams(modCommon.WSREC.DBDir,
                "INSERT INTO readinglog (rl_gubun, rl_reauto, rl_userid, rl_sayu, rl_computer, rl_date) VALUES (@g, @a, @u, @s, @c, NOW())",
                "@g", If(gubun, ""), "@a", auto, "@u", If(userId, ""), "@s", If(sayu, ""), "@c", modCommon.COMNAME)
        End Sub

    End Class

End Namespace
