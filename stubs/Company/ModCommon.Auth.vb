' Stand-in for the company library pelnodexModCommon (also named cspModCommon/rsModCommon): written from the callers in src/.
' This part: user rights (member, userauth) and the login, program and error logs.
Imports pelnodexVarSetup.clsVarSetup

Namespace pelnodexModCommon

    Partial Public Module modCommon

        ''' <summary>Whether the user holds right kind ("S" = search, "P" = print) on program (userauth);
        ''' says so when not and showMsg.</summary>
        Public Function AuthChk(user As userRecord, program As String, kind As String, Optional showMsg As Boolean = True) As Boolean
            Dim col As String = If(UCase(kind) = "P", "ua_print", "ua_select")
            Dim v As String = FirstValue(WSREC.DBDir, "SELECT " & col & " FROM userauth WHERE ua_userid = @id AND ua_program = @p LIMIT 1",
                                         "@id", If(user.ID, ""), "@p", If(program, ""))
            If v = "1" Then Return True
            If showMsg Then
                Msg(user.Name & "님은 `" & If(UCase(kind) = "P", "인쇄", "조회") & "`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
            End If
            Return False
        End Function

        ''' <summary>Fills the user's name, part, bu and reading right from member, and aSelect/aPrint for
        ''' program from userauth ("0" when not granted); says so when the user is unknown and showMsg.</summary>
        Public Sub authReadFromID(ByRef user As userRecord, program As String, Optional showMsg As Boolean = False)
            Dim dt As DataTable = SelectParams(WSREC.DBDir, "SELECT user_name, user_part, user_bu, user_etc7 FROM member WHERE user_id = @id LIMIT 1", "@id", If(user.ID, ""))
            If dt.Rows.Count > 0 Then
                Dim r As DataRow = dt.Rows(0)
                user.Name = Trim(r("user_name") & "")
                user.Part = Trim(r("user_part") & "")
                user.Bu = Trim(r("user_bu") & "")
                user.ReadingAuth = Trim(r("user_etc7") & "")
            ElseIf showMsg Then
                Msg("사용자 정보가 없습니다. (" & user.ID & ")", MessageBoxButtons.OK, 3, "")
            End If
            dt.Dispose()
            dt = SelectParams(WSREC.DBDir, "SELECT ua_select, ua_print FROM userauth WHERE ua_userid = @id AND ua_program = @p LIMIT 1", "@id", If(user.ID, ""), "@p", If(program, ""))
            user.aSelect = If(dt.Rows.Count > 0, Trim(dt.Rows(0)("ua_select") & ""), "0")
            user.aPrint = If(dt.Rows.Count > 0, Trim(dt.Rows(0)("ua_print") & ""), "0")
            dt.Dispose()
        End Sub

        ''' <summary>Writes a login row; returns its number (for LoginLogInsert_Out).</summary>
        Public Function LoginLogInsert(user As userRecord, program As String) As Integer
            ExecParams(WSREC.DBDir, "INSERT INTO loginlog (ll_userid, ll_username, ll_program, ll_computer, ll_indate) VALUES (@id, @name, @p, @com, NOW())",
                       "@id", If(user.ID, ""), "@name", If(user.Name, ""), "@p", If(program, ""), "@com", COMNAME)
            Return CInt(FirstValue(WSREC.DBDir, "SELECT LAST_INSERT_ID()"))
        End Function

        ''' <summary>Stamps the logout time on a login row.</summary>
        Public Sub LoginLogInsert_Out(auto As Integer)
            ExecParams(WSREC.DBDir, "UPDATE loginlog SET ll_outdate = NOW() WHERE ll_auto = @auto", "@auto", auto)
        End Sub

        ''' <summary>Writes one program-log row (e.g. a printed form).</summary>
        Public Sub programLogTableInsert(log As programLogModel)
            ExecParams(WSREC.DBDir,
                "INSERT INTO programlog (pl_gubun, pl_user, pl_name, pl_computer, pl_computerip, pl_program, pl_subprogram, pl_chart, pl_bigo, pl_reason, pl_date) " &
                "VALUES (@gubun, @user, @name, @com, @ip, @program, @sub, @chart, @bigo, @reason, NOW())",
                "@gubun", log.Gubun, "@user", log.User, "@name", log.Name, "@com", log.Computer, "@ip", log.computerIP,
                "@program", log.Program, "@sub", log.subProgram, "@chart", log.Chart, "@bigo", log.Bigo, "@reason", log.Reason)
        End Sub

        ''' <summary>Records a failed statement in errlog (and says so when showMsg).</summary>
        Public Sub ErrLog(program As String, location As String, sql As String, Optional showMsg As Boolean = False)
            Try
                ExecParams(WSREC.DBDir, "INSERT INTO errlog (el_program, el_location, el_sql, el_computer, el_date) VALUES (@p, @l, @s, @c, NOW())",
                           "@p", If(program, ""), "@l", If(location, ""), "@s", If(sql, ""), "@c", COMNAME)
            Catch ex As Exception
                IO.File.AppendAllText(IO.Path.Combine(IO.Path.GetTempPath(), "garviLin-errlog.txt"),
                                      Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & program & vbTab & location & vbTab & sql & vbTab & ex.Message & vbCrLf)
            End Try
            If showMsg Then Msg("처리 중 오류가 발생했습니다." & vbCrLf & location, MessageBoxButtons.OK, 4, "")
        End Sub

        Public Sub ErrLog2(sql As String, Optional showMsg As Boolean = False)
            ErrLog(Application.ProductName, "", sql, showMsg)
        End Sub

    End Module

End Namespace
