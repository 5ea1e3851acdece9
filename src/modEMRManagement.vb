' Shared lookup helpers for the EMR screens. Most functions build a SQL string, run it through
' My_SELECT on DbConnection against WSREC.DBDir (the form lookups use "emr"), read only the first
' row, and return a trimmed column, or "", 0 or False when nothing matches. Every string argument
' placed inside a quoted literal goes through SqlText first; numeric arguments and computed table
' names are concatenated directly. The date-bounded lookups pick the row whose start column is on
' or before Ymd by sorting that column descending, which works because the dates are compared as
' equal-length digit strings. Set_ijR chains injukRead, BedCodeHelper.IbwonExists and
' EMRbsCodeSeek into one record, and the sign helpers turn stored byte arrays into Images through
' ImgLoad.
Imports pelnodexModCommon

Module modEMRManagement
    Public retMessage() As String
    ''' <summary>
    ''' Maps Nothing to "" and otherwise escapes the value with MySqlHelper.EscapeString, so the
    ''' result can sit between single quotes in the hand-built queries below. Callers still add the
    ''' quotes themselves.
    ''' </summary>
    Private Function SqlText(Value As String) As String
        If Value Is Nothing Then Return ""
        Return Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(Value)
    End Function
    ''' <summary>
    ''' Builds an eight-character year-month-day string from the first six characters of Jumin,
    ''' adding a century prefix chosen by the seventh character. The input is not validated; an
    ''' input shorter than seven characters falls to Case Else.
    ''' </summary>
    Public Function birthDaySeek(Jumin As String) _
        As String
        Dim tYMD As String = Left(Jumin, 6)
        ' Traced cases: seventh char "0" or "9" gives "18" + first six; "3", "4", "7" or "8" gives
        ' "20" + first six; "5", "6" and anything else, including "1", "2" or a missing character,
        ' gives "19" + first six. For example, first six "xxxxxx" with seventh "3" gives
        ' "20xxxxxx".
        Select Case Mid(Jumin, 7, 1)
            Case "0", "9"
                tYMD = "18" + tYMD
            Case "3", "4"
                tYMD = "20" + tYMD
            Case "5", "6"
                tYMD = "19" + tYMD
            Case "7", "8"
                tYMD = "20" + tYMD
            Case Else
                tYMD = "19" + tYMD
        End Select
        Return tYMD
    End Function
    ''' <summary>
    ''' Reads the kc row for one chart and date and joins every non-blank kc_1..kc_10 value into a
    ''' single line of "label : value" pairs. The labels come from WSREC.KichoGum0..KichoGum9
    ''' through baseResultMake.
    ''' </summary>
    Public Function baseLabSeek(ByVal Chart As String, ByVal Ymd As String) _
        As String
        Dim dt As DataTable = Nothing
        Dim Sql As String = ""
        Try
            Sql = " SELECT * FROM kc "
            Sql += " WHERE kc_chart = '" & SqlText(Chart) & "' "
            Sql += " AND kc_ymd = '" & SqlText(Ymd) & "' "
            dt = My_SELECT(DbConnection, Sql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(Sql, True)
        End Try
        ' A failed query is logged with its SQL by ErrLog2 and leaves dt as Nothing, so errors and
        ' missing rows both yield "".
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Return ""
        End If

        ' Only the first matching row is used, even if several kc rows share the chart and date.
        Dim Rows As DataRow() = dt.Select
        Dim ReturnValue As String = ""
        ' Appending "" turns DBNull into "", so an empty or null column is skipped rather than
        ' throwing. If kc_1 is "120" and kc_3 is "5.0", the result is "<KichoGum0> : 120
        ' <KichoGum2> : 5.0".
        If Trim(Rows(0)("kc_1") & "") <> "" Then
            ReturnValue = baseResultMake(ReturnValue, Trim(Rows(0)("kc_1") & ""), 1)
        End If
        If Trim(Rows(0)("kc_2") & "") <> "" Then
            ReturnValue = baseResultMake(ReturnValue, Trim(Rows(0)("kc_2") & ""), 2)
        End If
        If Trim(Rows(0)("kc_3") & "") <> "" Then
            ReturnValue = baseResultMake(ReturnValue, Trim(Rows(0)("kc_3") & ""), 3)
        End If
        If Trim(Rows(0)("kc_4") & "") <> "" Then
            ReturnValue = baseResultMake(ReturnValue, Trim(Rows(0)("kc_4") & ""), 4)
        End If
        If Trim(Rows(0)("kc_5") & "") <> "" Then
            ReturnValue = baseResultMake(ReturnValue, Trim(Rows(0)("kc_5") & ""), 5)
        End If
        If Trim(Rows(0)("kc_6") & "") <> "" Then
            ReturnValue = baseResultMake(ReturnValue, Trim(Rows(0)("kc_6") & ""), 6)
        End If
        If Trim(Rows(0)("kc_7") & "") <> "" Then
            ReturnValue = baseResultMake(ReturnValue, Trim(Rows(0)("kc_7") & ""), 7)
        End If
        If Trim(Rows(0)("kc_8") & "") <> "" Then
            ReturnValue = baseResultMake(ReturnValue, Trim(Rows(0)("kc_8") & ""), 8)
        End If
        If Trim(Rows(0)("kc_9") & "") <> "" Then
            ReturnValue = baseResultMake(ReturnValue, Trim(Rows(0)("kc_9") & ""), 9)
        End If
        If Trim(Rows(0)("kc_10") & "") <> "" Then
            ReturnValue = baseResultMake(ReturnValue, Trim(Rows(0)("kc_10") & ""), 10)
        End If
        dt = Nothing
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Appends one pair to baseResult. Inx 1..10 selects label KichoGum(Inx-1). The first pair has
    ''' no leading separator; later pairs are joined with two spaces. An Inx outside 1..10 matches
    ''' no Case and returns "", so callers pass only 1..10.
    ''' </summary>
    Private Function baseResultMake(baseResult As String, Result As String, Inx As Integer) As String
        baseResultMake = ""
        Select Case Inx
            Case 1
                If Trim(baseResult) = "" Then
                    baseResultMake = WSREC.KichoGum0 + " : " + Result
                Else
                    baseResultMake = baseResult + "  " + WSREC.KichoGum0 + " : " + Result
                End If
            Case 2
                If Trim(baseResult) = "" Then
                    baseResultMake = WSREC.KichoGum1 + " : " + Result
                Else
                    baseResultMake = baseResult + "  " + WSREC.KichoGum1 + " : " + Result
                End If

            Case 3
                If Trim(baseResult) = "" Then
                    baseResultMake = WSREC.KichoGum2 + " : " + Result
                Else
                    baseResultMake = baseResult + "  " + WSREC.KichoGum2 + " : " + Result
                End If

            Case 4
                If Trim(baseResult) = "" Then
                    baseResultMake = WSREC.KichoGum3 + " : " + Result
                Else
                    baseResultMake = baseResult + "  " + WSREC.KichoGum3 + " : " + Result
                End If

            Case 5
                If Trim(baseResult) = "" Then
                    baseResultMake = WSREC.KichoGum4 + " : " + Result
                Else
                    baseResultMake = baseResult + "  " + WSREC.KichoGum4 + " : " + Result
                End If

            Case 6
                If Trim(baseResult) = "" Then
                    baseResultMake = WSREC.KichoGum5 + " : " + Result
                Else
                    baseResultMake = baseResult + "  " + WSREC.KichoGum5 + " : " + Result
                End If

            Case 7
                If Trim(baseResult) = "" Then
                    baseResultMake = WSREC.KichoGum6 + " : " + Result
                Else
                    baseResultMake = baseResult + "  " + WSREC.KichoGum6 + " : " + Result
                End If

            Case 8
                If Trim(baseResult) = "" Then
                    baseResultMake = WSREC.KichoGum7 + " : " + Result
                Else
                    baseResultMake = baseResult + "  " + WSREC.KichoGum7 + " : " + Result
                End If

            Case 9
                If Trim(baseResult) = "" Then
                    baseResultMake = WSREC.KichoGum8 + " : " + Result
                Else
                    baseResultMake = baseResult + "  " + WSREC.KichoGum8 + " : " + Result
                End If

            Case 10
                If Trim(baseResult) = "" Then
                    baseResultMake = WSREC.KichoGum9 + " : " + Result
                Else
                    baseResultMake = baseResult + "  " + WSREC.KichoGum9 + " : " + Result
                End If

        End Select
        Return baseResultMake
    End Function
    ''' <summary>
    ''' Returns the LAST_INSERT_ID() value from the first row when at least one emrlist row exists
    ''' for the chart and date, otherwise 0. Query errors are logged and also give 0.
    ''' </summary>
    Public Function elAutoSeek(Chart As String, Ymd As String) _
        As Double
        Dim dt As DataTable = Nothing
        Dim tSql As String = ""

        Try
            ' In MySQL, LAST_INSERT_ID() is the most recent auto-increment value generated on the
            ' current connection. It is not a column of the matched row, so the result depends on
            ' an insert having run earlier on the connection My_SELECT uses.
            tSql = " SELECT LAST_INSERT_ID() AS elauto FROM emrlist "
            tSql += " WHERE el_chart = '" & SqlText(Chart) & "' "
            tSql += " AND el_ymd = '" & SqlText(Ymd) & "' "
            dt = My_SELECT(DbConnection, tSql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(tSql, True)
        End Try
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Return 0
        Else
            Dim tRows As DataRow() = dt.Select
            Return tRows(0)("elAuto")
        End If
    End Function
    ''' <summary>
    ''' Returns True when any non-cancelled emrlist row matches the record's index, code, chart and
    ''' date, optionally narrowed by weibgu, oauto and seq. There is no Try here, so query errors
    ''' reach the caller.
    ''' </summary>
    Public Function elExist(oelR As emrListRecord, Optional oAuto As Double = 0, Optional oSeq As Long = 0,
                            Optional elCnt As Integer = 0) _
        As Boolean
        Dim tSql As String = ""
        tSql = " SELECT 1 FROM emrlist "
        tSql += " WHERE el_index = '" & SqlText(oelR.Index) & "' "
        tSql += " AND el_code = '" & SqlText(oelR.Code) & "' "
        tSql += " AND el_chart = '" & SqlText(oelR.Chart) & "' "
        tSql += " AND el_ymd = '" & SqlText(oelR.Ymd) & "' "
        ' A Weibgu of "0" removes the el_weibgu condition, so rows with any weibgu match.
        If Trim(oelR.Weibgu) <> "0" Then
            tSql += " AND el_weibgu = '" & SqlText(oelR.Weibgu) & "' "
        End If
        ' oAuto and oSeq filter only when positive; their default of 0 leaves them out of the
        ' query.
        If oAuto > 0 Then
            tSql += " AND el_oauto = " & oAuto & " "
        End If
        If oSeq > 0 Then
            tSql += " AND el_seq = " & oSeq & " "
        End If
        ' Rows whose el_dc is '1' are excluded from the existence check.
        tSql += " AND el_dc <> '1' "
        Dim dt As DataTable = My_SELECT(DbConnection, tSql, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Returns bsh_bscode for the chart and Ibymd from the latest bsh row dated on or before Ymd,
    ''' or "" if none.
    ''' </summary>
    Public Function EMRbsCodeSeek(Chart As String, Ibymd As String, Ymd As String) _
        As String
        Dim tSql As String = ""
        tSql = " SELECT * FROM bsh "
        tSql += " WHERE bsh_chart = '" & SqlText(Chart) & "' "
        tSql += " AND bsh_ibymd = '" & SqlText(Ibymd) & "' "
        tSql += " AND bsh_ymd <= '" & SqlText(Ymd) & "' "
        ' The descending sort puts the newest qualifying row first. With rows on days A < B < C
        ' and Ymd between B and C, C is filtered out and B's code is returned.
        tSql += " ORDER BY bsh_ymd DESC "
        Dim dt As DataTable = My_SELECT(DbConnection, tSql, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            Return ""
        Else
            Dim tRows As DataRow() = dt.Select
            Return Trim(tRows(0)("bsh_bscode") & "")
        End If
    End Function
    ''' <summary>
    ''' Looks up a form name in mrform in the "emr" database rather than WSREC.DBDir.
    ''' </summary>
    Public Function emrFormNameSeek(mrfCode As String) _
        As String
        Dim dt As DataTable = Nothing
        Dim Sql As String = ""
        Sql = " SELECT mrf_name FROM mrform "
        Sql += " WHERE mrf_code = '" & SqlText(mrfCode) & "' "
        dt = My_SELECT(DbConnection, Sql, "emr")
        If dt.Rows.Count = 0 Then
            ' An unknown code yields a fixed label with the code in parentheses, never "", so
            ' callers always get display text.
            Return String.Format("삭제된서식({0})", mrfCode)
        End If

        Dim Rows As DataRow() = dt.Select
        Dim ReturnValue As String = Trim(Rows(0)("mrf_name") & "")
        dt.Dispose()
        dt = Nothing
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Name lookup in hhy by code. Errors are logged and give "".
    ''' </summary>
    Public Function hyNameSeek(hyCode As String) _
        As String
        Dim dt As DataTable = Nothing
        Dim Sql As String = ""
        Try
            Sql = " SELECT hy_myung FROM hhy "
            Sql += " WHERE hy_code = '" & SqlText(hyCode) & "' "
            dt = My_SELECT(DbConnection, Sql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(Sql, True)
        End Try
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Return ""
        End If

        Dim Rows As DataRow() = dt.Select
        Dim ReturnValue As String = Trim(Rows(0)("hy_myung") & "")
        dt = Nothing
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Loads patient fields for a chart from wj into the ByRef arguments and returns whether the
    ''' chart exists.
    ''' </summary>
    Public Function injukRead(Chart As String,
                              Optional ByRef Suname As String = "",
                              Optional ByRef cSuname As String = "",
                              Optional ByRef Sex As String = "",
                              Optional ByRef Age As String = "",
                              Optional ByRef birthDay As String = "",
                              Optional ByRef FYmd As String = "",
                              Optional ByRef LYmd As String = ""
                              ) _
        As Boolean
        Dim dt As DataTable = Nothing
        Dim Sql As String = ""
        Sql = " SELECT * FROM wj "
        Sql += " WHERE wj_chart = '" & SqlText(Chart) & "' "
        dt = My_SELECT(DbConnection, Sql, WSREC.DBDir)
        ' On a miss, only Suname, Sex, Age and birthDay are cleared. cSuname, FYmd and LYmd keep
        ' whatever the caller passed in.
        If dt.Rows.Count = 0 Then
            Suname = ""
            Sex = ""
            Age = ""
            birthDay = ""
            dt = Nothing
            Return False
        End If

        Dim Rows As DataRow = dt.Rows(0)
        Suname = Trim(Rows("wj_suname") & "")
        cSuname = Trim(Rows("wj_csuname") & "")
        Sex = Trim(Rows("wj_sex") & "")
        birthDay = Trim(Rows("wj_birthday") & "")
        ' Age is computed from today's date and birthDay. The first three characters of
        ' AgeCalculate's result go through Val, which stops at the first non-numeric character,
        ' and the number is stored back as a string.
        Age = Val(Left(AgeCalculate(Format(Date.Now, "yyyyMMdd"), birthDay), 3))
        FYmd = Trim(Rows("wj_fymd") & "")
        LYmd = Trim(Rows("wj_lymd") & "")
        Rows = Nothing
        dt.Dispose()
        dt = Nothing
        Return True
    End Function
    ''' <summary>
    ''' Returns doctor_myung for a doctor code valid on Ymd, and also fills docName and docMeonheo.
    ''' On a miss, all three are "".
    ''' </summary>
    Public Function jinchalNameSeek(Jinchal As String, Ymd As String,
                                    Optional ByRef docName As String = "",
                                    Optional ByRef docMeonheo As String = "") _
        As String
        Dim dt As DataTable = Nothing
        Dim Sql As String = ""
        Sql = " SELECT doctor_myung, doctor_name, doctor_meonheo FROM doctor "
        Sql += " WHERE doctor_code = '" & SqlText(Jinchal) & "' "
        ' A row qualifies when doctor_ymd is on or before Ymd and doctor_jungji is either empty or
        ' on or after Ymd. The descending sort then chooses the newest such row.
        Sql += " AND (( doctor_jungji = '' AND doctor_ymd <= '" & SqlText(Ymd) & "' ) "
        Sql += " OR ( doctor_jungji <> '' AND doctor_ymd <= '" & SqlText(Ymd) & "' AND doctor_jungji >= '" & SqlText(Ymd) & "' )) "
        Sql += " ORDER BY doctor_ymd DESC "
        dt = My_SELECT(DbConnection, Sql, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            docName = ""
            docMeonheo = ""
            Return ""
        End If

        Dim Rows As DataRow() = dt.Select
        docName = Trim(Rows(0)("doctor_name") & "")
        docMeonheo = Trim(Rows(0)("doctor_meonheo") & "")
        Dim ReturnValue As String = Trim(Rows(0)("doctor_myung") & "")
        dt.Dispose()
        dt = Nothing
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Reads jy_myung from a per-month table whose name is a directory prefix, Saup, ".jy" and the
    ''' first six characters of Ymd. Hanbang switches the prefix from JinryoDir to MisDir. For Saup
    ''' "01" this gives "&lt;dir&gt;01.jy" plus those six characters.
    ''' </summary>
    Public Function jyNameSeek(jyAuto As Double, Saup As String, Chart As String, Ymd As String, Optional Hanbang As Boolean = False) _
        As String
        Dim jinFile As String
        If Hanbang Then
            jinFile = WSREC.MisDir & Saup & ".jy" & Left(Ymd, 6)
        Else
            jinFile = WSREC.JinryoDir & Saup & ".jy" & Left(Ymd, 6)
        End If
        Dim Sql As String
        Try
            Sql = " SELECT jy_myung FROM " & jinFile & " "
            Sql += " WHERE jy_auto = " & jyAuto & " "
            Sql += " AND jy_chart = '" & SqlText(Chart) & "' "
            Sql += " AND jy_ymd = '" & SqlText(Ymd) & "' "
            Sql += " AND jy_dc <> '1' "
            Dim dt As DataTable = My_SELECT(DbConnection, Sql, WSREC.DBDir)
            If dt.Rows.Count = 0 Then
                Return ""
            Else
                Return Trim(dt.Select()(0)("jy_myung") & "")
            End If
        Catch ex As Exception
            ' Any exception, from building the name or running the query, is swallowed and returns
            ' "" without logging.
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Returns jh_saupmyung for a code. Query errors are logged and give "".
    ''' </summary>
    Public Function saupkihoNameSeek(saupKiho As String) _
        As String
        Dim dt As DataTable = Nothing
        Dim Sql As String = ""
        Try
            Sql = " SELECT * FROM jh "
            Sql += " WHERE jh_saupkiho = '" & SqlText(saupKiho) & "' "
            dt = My_SELECT(DbConnection, Sql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(Sql, True)
        End Try
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Return ""
        Else
            Return Trim(dt.Select()(0)("jh_saupmyung") & "")
        End If
    End Function
    ''' <summary>
    ''' Derived from the seventh character only: odd digits give "M", even digits "F", and anything
    ''' else, including a short input, gives "".
    ''' </summary>
    Public Function sexSeek(Jumin As String) _
        As String
        Dim tValue As String = Mid(Jumin, 7, 1)
        Select Case tValue
            Case "1", "3", "5", "7", "9"
                Return "M"
            Case "0", "2", "4", "6", "8"
                Return "F"
            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' Fills tName and tImage for a member id, using DicUserSign as an image cache keyed by id. It
    ''' returns False only when the id has no member row.
    ''' </summary>
    Public Function SignLoad_member(Id As String, ByRef tName As String, ByRef tImage As Image,
                              Optional ByRef DicUserSign As Dictionary(Of String, Image) = Nothing) _
        As Boolean
        Dim chk As Boolean = False
        ' A cache hit copies the cached image straight into tImage. A Nothing or empty dictionary
        ' leaves chk False, so the image is loaded from the database.
        If DicUserSign IsNot Nothing AndAlso DicUserSign.Count > 0 Then
            chk = DicUserSign.TryGetValue(Id, tImage)
        End If

        SignLoad_member = True
        ' An empty id returns True with tName and tImage untouched.
        If Id = "" Then Exit Function
        Dim Sql As String
        ' On a cache hit, the user_sign column is left out of the query to avoid fetching the
        ' image bytes again.
        Sql = " SELECT user_name" & If(chk, "", ", user_sign ") & " FROM member "
        Sql += " WHERE user_id = '" + SqlText(Id) + "'"
        Dim dt As DataTable = My_SELECT(DbConnection, Sql, WSREC.DBDir)
        If dt.Rows.Count > 0 Then
            Dim tRows As DataRow() = dt.Select()
            tName = Trim(tRows(0)("user_name") & "")
            ' AndAlso keeps user_sign from being read when chk is True; that column is absent from
            ' the result then, and reading it would throw. A null sign leaves tImage as passed.
            If chk = False AndAlso Not IsDBNull(tRows(0)("user_sign")) Then
                tImage = ImgLoad(CType(tRows(0)("user_sign"), Byte()))
                ' DicUserSign is ByRef, so a dictionary created here is handed back to the caller
                ' for reuse on later calls.
                If DicUserSign Is Nothing Then DicUserSign = New Dictionary(Of String, Image)
                If DicUserSign.ContainsKey(Id) = False Then
                    DicUserSign.Add(Id, tImage)
                End If
            End If
            SignLoad_member = True
        Else
            SignLoad_member = False
        End If
        dt.Dispose()
        dt = Nothing
    End Function
    ''' <summary>
    ''' Fills the doctor's name and sign image from the newest doctor row dated on or before Ymd. An
    ''' empty code or no row returns False.
    ''' </summary>
    Public Function SignLoad_doctor(docCode As String, Ymd As String, ByRef tName As String, ByRef tImage As Image) _
        As Boolean
        SignLoad_doctor = False
        If docCode = "" Then Exit Function
        Dim Sql As String = " SELECT * FROM doctor"
        Sql += " WHERE doctor_code = '" + SqlText(docCode) + "'"
        ' Unlike jinchalNameSeek, doctor_jungji is not checked here, so a row past that date can
        ' still be chosen.
        Sql += " AND doctor_ymd <= '" & SqlText(Ymd) & "' "
        Sql += " ORDER BY doctor_ymd DESC "
        Dim dt As DataTable = My_SELECT(DbConnection, Sql, WSREC.DBDir)
        If dt.Rows.Count > 0 Then
            Dim tRows As DataRow() = dt.Select()
            tName = Trim(tRows(0)("doctor_name") & "")
            ' A null doctor_sign leaves tImage as the caller passed it.
            If Not IsDBNull(tRows(0)("doctor_sign")) Then
                tImage = ImgLoad(CType(tRows(0)("doctor_sign"), Byte()))
            End If
            SignLoad_doctor = True
        Else
            SignLoad_doctor = False
        End If
        dt = Nothing
    End Function
    ''' <summary>
    ''' Decodes the stored bytes with the system default ANSI encoding into the key text EMRSingRead
    ''' expects. Nothing returns False without touching Signimg.
    ''' </summary>
    Public Function EMRSignRead(opSign As Byte(), ByRef Signimg As Image) As Boolean
        If opSign Is Nothing Then Return False
        Return EMRSingRead(System.Text.Encoding.Default.GetString(opSign), Signimg)
    End Function
    ''' <summary>
    ''' Same lookup keyed by text. It returns the image, or Nothing when none is found, and discards
    ''' the Boolean.
    ''' </summary>
    Public Function EMRSignRead(EMRSignAuto As String) As Image
        Dim ReturnValue As Image = Nothing
        EMRSingRead(EMRSignAuto, ReturnValue)
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Parses a sign key: characters 1–4 name the table "emrsign" plus those four, and characters 7
    ''' onward give es_auto. Characters 5–6 are ignored. For example, "1234560000789" reads es_auto
    ''' 789 from emrsign1234.
    ''' </summary>
    Private Function EMRSingRead(tValue As String, ByRef Signimg As Image) _
        As Boolean
        ' Keys shorter than 10 characters are the only case that returns False.
        If Len(tValue) < 10 Then Return False
        ' A non-numeric key of 10 or more characters skips the lookup yet still returns True,
        ' leaving Signimg unchanged.
        If IsNumeric(tValue) Then
            Dim emrSignTable As String = "emrsign" & Left(tValue, 4)
            Dim emrSignAuto As Double = CDbl(Mid(tValue, 7))
            Dim Sql As String = " SELECT es_sign FROM " & emrSignTable & " "
            Sql += " WHERE es_auto = " & emrSignAuto & " "
            Dim dt As DataTable = My_SELECT(DbConnection, Sql, WSREC.DBDir)
            If dt.Rows.Count > 0 Then
                Dim tRows As DataRow() = dt.Select
                If Not IsDBNull(tRows(0)("es_sign")) Then
                    Signimg = ImgLoad(CType(tRows(0)("es_sign"), Byte()))
                End If
            Else
                ' No matching row clears Signimg. A matching row with a null es_sign leaves it as
                ' it was.
                Signimg = Nothing
            End If
            dt.Dispose()
            dt = Nothing
        End If
        Return True
    End Function
    ''' <summary>
    ''' Returns the sjc_jc text of the chart's sjc_index '0' row, read from hsjc when Hanbang is set
    ''' and from sjc otherwise.
    ''' </summary>
    Public Function sjcChamgoSeek(Chart As String, Optional Hanbang As Boolean = False) _
        As String
        Dim Sql As String = ""
        Sql = " SELECT * FROM " + If(Hanbang, "hsjc", "sjc")
        Sql += " WHERE sjc_index = '0' "
        Sql += " AND sjc_chart = '" & SqlText(Chart) & "' "
        Dim dt As DataTable = My_SELECT(DbConnection, Sql, WSREC.DBDir)
        Dim ReturnValue As String
        If dt.Rows.Count = 0 Then
            ReturnValue = ""
        Else
            ' This value is not trimmed, unlike the other lookups, so surrounding whitespace is
            ' kept.
            ReturnValue = dt.Select()(0)("sjc_jc") & ""
        End If
        dt.Dispose()
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Returns sk_kormyung from the newest sk (or hsk when tHanbang) row dated on or before Ymd.
    ''' </summary>
    Public Function skNameSeek(skCode As String, Ymd As String, Optional tHanbang As Boolean = False) _
        As String
        Dim dt As DataTable = Nothing
        Dim Sql As String = ""
        Try
            If tHanbang Then
                Sql = " SELECT * FROM hsk "
            Else
                Sql = " SELECT * FROM sk "
            End If
            Sql += " WHERE sk_code = '" & SqlText(skCode) & "' "
            Sql += " AND sk_ymd <= '" & SqlText(Ymd) & "' "
            Sql += " ORDER BY sk_ymd DESC "
            dt = My_SELECT(DbConnection, Sql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(Sql, True)
        End Try
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Return ""
        End If

        Dim Rows As DataRow() = dt.Select
        Dim ReturnValue As String = Trim(Rows(0)("sk_kormyung") & "")
        dt = Nothing
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Returns the member's user_name and may raise isUserSign. Unknown ids and query errors give
    ''' "".
    ''' </summary>
    Public Function userNameSeek(uID As String,
                                 Optional sJinchal As String = "",
                                 Optional ByRef isUserSign As Boolean = False) _
        As String
        Dim dt As DataTable = Nothing
        Dim Sql As String = ""
        Try
            Sql = " SELECT * FROM member "
            Sql += " WHERE user_id = '" & SqlText(uID) & "' "
            dt = My_SELECT(DbConnection, Sql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(Sql, True)
        End Try
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Return ""
        End If

        Dim Rows As DataRow() = dt.Select
        ' isUserSign becomes True only when sJinchal is non-blank and the member is not both in
        ' user_bu "06" and assigned that same jinchal. It is never set to False here, so callers
        ' must initialise it.
        If Trim(sJinchal) <> "" Then
            If Trim(Rows(0)("user_bu") & "") = "06" AndAlso
                Trim(Rows(0)("user_jinchal") & "") = Trim(sJinchal) Then
            Else
                isUserSign = True
            End If
        End If
        Dim ReturnValue As String = Trim(Rows(0)("user_name") & "")
        dt = Nothing
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Formats Str with Style, treating it as a number, a date or zero.
    ''' </summary>
    Public Function vbFormat(Str As String, Style As String) As Object
        ' Val is 0 for "0", blank or non-numeric text. Zero is formatted, and the text is kept
        ' only if it still reads as numeric, so a style that renders zero as blank returns "".
        If Val(Str) = 0 Then
            Return If(IsNumeric(Format(Val(Str), Style)), Format(Val(Str), Style), "")
        ElseIf InStr(Str, ".") = 0 AndAlso IsDate(Str) Then
            Return Format(CDate(Str), Style)
        Else
            Return Format(Val(Str), Style)
        End If
    End Function
    ''' <summary>
    ''' Returns jk_ycode from the newest jk (or hjk when tHanbang) row dated on or before Ymd.
    ''' </summary>
    Public Function yCodeSeek(ysCode As String, Ymd As String, Optional tHanbang As Boolean = False) _
        As String
        Dim dt As DataTable = Nothing
        Dim Sql As String = ""
        Try
            If tHanbang Then
                Sql = " SELECT * FROM hjk "
            Else
                Sql = " SELECT * FROM jk "
            End If

            Sql += " WHERE jk_code = '" & SqlText(ysCode) & "' "
            Sql += " AND jk_ymd <= '" & SqlText(Ymd) & "' "
            Sql += " ORDER BY jk_ymd DESC "
            dt = My_SELECT(DbConnection, Sql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(Sql, True)
        End Try
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Return ""
        End If

        Dim Rows As DataRow() = dt.Select
        Dim ReturnValue As String = Trim(Rows(0)("jk_ycode") & "")
        dt = Nothing
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Maps six type codes "04" through "09" to fixed labels. Any other value, after trimming,
    ''' returns "".
    ''' </summary>
    Public Function YuhyungNameSeek(Yuhyung As String) _
        As String
        Dim myValue As String = ""
        Select Case Trim(Yuhyung)
            Case "04"
                myValue = "건강보험"
            Case "05"
                myValue = "의료급여"
            Case "06"
                myValue = "일반환자"
            Case "07"
                myValue = "자동차보험"
            Case "08"
                myValue = "산재보험"
            Case "09"
                myValue = "보험100%"
        End Select
        Return myValue
    End Function
    ''' <summary>
    ''' Returns ch_yuhyung for a chart whose ich record covers Ymd: admitted and started on or
    ''' before Ymd, with an end date that is empty or on or after Ymd.
    ''' </summary>
    Public Function yuhyungSeek(Chart As String, Ymd As String) _
        As String
        Dim dt As DataTable = Nothing
        Dim Sql As String = ""
        Try
            Sql = " SELECT ch_yuhyung FROM ich "
            Sql += " WHERE ch_chart = '" & SqlText(Chart) & "' "
            Sql += " AND ch_ibymd <= '" & SqlText(Ymd) & "' "
            Sql += " AND ch_startymd <= '" & SqlText(Ymd) & "' "
            Sql += " AND ( ch_endymd = '' OR ch_endymd >= '" & SqlText(Ymd) & "' ) "
            ' This is a string comparison, so '0' or an empty ch_jabo passes and '1' or higher is
            ' excluded.
            Sql += " AND ch_jabo < '1' "
            dt = My_SELECT(DbConnection, Sql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog("pelnodexEMRJiwon", "FrmFoodmanagement.yuhyungSeek()", Sql, True)
        End Try
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Return ""
        End If

        ' The query has no ORDER BY, so when several rows qualify, the first one the server
        ' returns is used.
        Dim Rows As DataRow() = dt.Select
        Dim ReturnValue As String = Trim(Rows(0)("ch_yuhyung") & "")
        dt = Nothing
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Finds the first tab whose Tag equals sTabTag, selects it as a side effect, and returns True.
    ''' With no match, it returns False and the selection is left unchanged.
    ''' </summary>
    Public Function sTabExist(sTab As DevComponents.DotNetBar.SuperTabStrip, sTabTag As String) _
        As Boolean
        sTabExist = False
        For ix As Integer = 0 To sTab.Tabs.Count - 1
            If sTab.Tabs(ix).Tag = sTabTag Then
                sTab.SelectedTabIndex = ix
                Return True
            End If
        Next
    End Function
    ''' <summary>
    ''' Hides every sheet before tTab, then shows and activates tTab and stops. Sheets after tTab
    ''' keep their current visibility, and an out-of-range tTab hides all sheets.
    ''' </summary>
    Public Sub SpreadSheetVisible(tSpread As FarPoint.Win.Spread.FpSpread, tTab As Integer)
        For I As Integer = 0 To tSpread.Sheets.Count - 1
            If I <> tTab Then
                tSpread.Sheets(I).Visible = False
            Else
                tSpread.Sheets(I).Visible = True
                tSpread.ActiveSheetIndex = I
                Exit Sub
            End If
        Next I
    End Sub
    ''' <summary>
    ''' Returns False only when the form's mrf_etc1 is "1". An unknown form code returns True.
    ''' </summary>
    Friend Function PrintBorder(mrfCode As String) As Boolean
        Dim Sql As String = ""
        Sql = " SELECT mrf_etc1 FROM mrform "
        Sql += " WHERE mrf_code = '" & SqlText(mrfCode) & "' "
        Dim dt As DataTable = My_SELECT(DbConnection, Sql, "emr")
        If dt.Rows.Count = 0 Then
            Return True
        End If

        Return IIf(Trim(dt.Rows(0)("mrf_etc1") = "1"), False, True)
    End Function
    ''' <summary>
    ''' Copies one emrlist row into a new emrListRecord. The return type is undeclared, so callers
    ''' receive an Object.
    ''' </summary>
    Public Function elReadFromRs(dR As DataRow)
        Dim tempelr As New emrListRecord
        ' el_auto, el_seq, el_count and el_oauto are assigned without the & "" guard, as are
        ' el_mrfkind and el_mrfetc2 below, so those columns must be non-null in the row.
        tempelr.Auto = dR("el_auto")
        tempelr.Saup = Trim(dR("el_saup") & "")
        tempelr.Weibgu = Trim(dR("el_weibgu") & "")
        tempelr.Chart = Trim(dR("el_chart") & "")
        tempelr.Yuhyung = Trim(dR("el_yuhyung") & "")
        tempelr.Jinchal = Trim(dR("el_jinchal") & "")
        tempelr.Ymd = Trim(dR("el_ymd") & "")
        tempelr.sSymd = Trim(dR("el_symd") & "")
        tempelr.sEymd = Trim(dR("el_eymd") & "")
        tempelr.inKey = Trim(dR("el_inkey") & "")
        tempelr.Type = Trim(dR("el_type") & "")
        tempelr.Index = Trim(dR("el_index") & "")
        tempelr.Code = Trim(dR("el_code") & "")
        tempelr.Seq = dR("el_seq")
        tempelr.Count = dR("el_count")
        tempelr.oAuto = dR("el_oauto")
        tempelr.Suname = Trim(dR("el_suname") & "")
        tempelr.Sex = Trim(dR("el_sex") & "")
        tempelr.Age = Trim(dR("el_age") & "")
        tempelr.bsCode = Trim(dR("el_bscode") & "")
        tempelr.Computer = Trim(dR("el_computer") & "")
        tempelr.DC = Trim(dR("el_dc") & "")
        tempelr.mrfKind = Trim(dR("el_mrfkind"))
        tempelr.mrfImageType = Trim(dR("el_mrfetc2"))
        tempelr.mrfGubun = Trim(dR("el_mrfgubun") & "")
        tempelr.inUser = Trim(dR("el_inuser") & "")
        tempelr.upUser = Trim(dR("el_upuser") & "")
        tempelr.dcUser = Trim(dR("el_dcuser") & "")
        tempelr.inDate = Trim(dR("el_indate") & "")
        tempelr.upDate = Trim(dR("el_update") & "")
        tempelr.dcDate = Trim(dR("el_dcdate") & "")
        tempelr.inCert = Trim(dR("el_incert") & "")
        tempelr.upCert = Trim(dR("el_upcert") & "")
        tempelr.dcCert = Trim(dR("el_dccert") & "")
        tempelr.Etc1 = Trim(dR("el_etc1") & "")
        tempelr.Etc2 = Trim(dR("el_etc2") & "")
        tempelr.Etc3 = Trim(dR("el_etc3") & "")
        ' ldlVersion is a copy of Etc3, not a separate column.
        tempelr.ldlVersion = tempelr.Etc3
        tempelr.Etc4 = Trim(dR("el_etc4") & "")
        tempelr.Etc5 = Trim(dR("el_etc5") & "")
        Return tempelr
    End Function
    ''' <summary>
    ''' Builds an injukRecord for a chart, returning Nothing when the chart has no wj row.
    ''' </summary>
    Friend Function Set_ijR(Chart As String, Ymd As String, Ibymd As String) As injukRecord
        Dim ijR As New injukRecord
        ijR.Chart = Chart
        ijR.Ymd = Ymd
        ' The record members are passed ByRef, so injukRead's results are written back into ijR.
        ' LYmd is not requested.
        If injukRead(ijR.Chart, ijR.Suname, ijR.CSuname, ijR.Sex, ijR.Age, ijR.birthDay, ijR.Fymd) = False Then
            Return Nothing
        End If
        ijR.Ibymd = Trim(Ibymd)
        ' ijR.Ibymd and ijR.Teymd go to BedCodeHelper.IbwonExists after Ibymd has been set, and
        ' its Boolean result is not used.
        BedCodeHelper.IbwonExists(ijR.Chart, Ymd, ijR.Ibymd, ijR.Teymd)
        ijR.bsCode = ""
        ' The bed code is looked up only when Ibymd is non-blank at this point, that is, after the
        ' IbwonExists call.
        If Trim(ijR.Ibymd) <> "" Then
            ijR.bsCode = EMRbsCodeSeek(ijR.Chart, ijR.Ibymd, Ymd)
        End If
        Return ijR
    End Function
    ''' <summary>
    ''' Lists the distinct doctor_saup values among doctors whose kwamok is '80' or higher (Hanbang)
    ''' or below '80'. The comparison is on strings, and GROUP BY gives one entry per saup.
    ''' </summary>
    Public Function Get_ListSaup(Hanbang As Boolean) As List(Of String)
        Dim ReturnValue As New List(Of String)
        Dim tSql As String = " SELECT * FROM doctor "
        tSql += " WHERE doctor_kwamok " & If(Hanbang, ">= '80'", "< '80'")
        tSql += " GROUP BY doctor_saup "
        Dim dt As DataTable = My_SELECT(DbConnection, tSql, WSREC.DBDir)
        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                ReturnValue.Add(dr("doctor_saup"))
            Next
        End If
        dt.Dispose()
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Builds a br code from hCode and Yongbup: "03" gives "13" + Yongbup and "04" gives "14" +
    ''' Yongbup.
    ''' </summary>
    Public Function YongBupBrNameSeek(hCode As String, Yongbup As String) _
      As String
        Dim dt As DataTable = Nothing
        Dim Sql As String = ""
        Dim tCode As String = ""
        Select Case Trim(hCode)
            Case "03"
                tCode = "13" & Yongbup
            Case "04"
                tCode = "14" & Yongbup
        End Select
        ' Any other hCode leaves tCode as "". The br_code <> '' condition then matches no row, so
        ' the function returns "".
        Sql = String.Format(" SELECT br_myung FROM br " & vbCrLf & "             WHERE br_code <> '' And br_code = '{0}'", SqlText(tCode))
        dt = My_SELECT(DbConnection, Sql, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            Return ""
        End If

        Return Trim(dt.Select()(0)("br_myung") & "")
    End Function
    ''' <summary>
    ''' Builds a br code from Gubun: "01" "13", "02" "14", "03" "19", "04" "16", "05" "1a", each
    ''' followed by Yongbup. For example, Gubun "03" with Yongbup "X" looks up "19X". Other Gubun
    ''' values leave "", which matches nothing.
    ''' </summary>
    Public Function brNameSeek(Gubun As String, Yongbup As String) _
      As String
        Dim dt As DataTable = Nothing
        Dim Sql As String = ""
        Dim tCode As String = ""
        Select Case Trim(Gubun)
            Case "01"
                tCode = "13" & Yongbup
            Case "02"
                tCode = "14" & Yongbup
            Case "03"
                tCode = "19" & Yongbup
            Case "04"
                tCode = "16" & Yongbup
            Case "05"
                tCode = "1a" & Yongbup
        End Select
        Sql = " SELECT br_myung FROM br "
        Sql += vbLf & " WHERE br_code <> '' "
        Sql += vbLf & " AND br_code = '" & SqlText(tCode) & "' "
        dt = My_SELECT(DbConnection, Sql, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            Return ""
        End If

        Dim ReturnValue As String = Trim(dt.Select()(0)("br_myung") & "")
        dt.Dispose()
        dt = Nothing
        Return ReturnValue
    End Function
    ''' <summary>
    ''' Returns mff_name for a makefixform code; GROUP BY collapses duplicate rows to one. No row
    ''' gives "".
    ''' </summary>
    Public Function AddFormNameSearch(code As String) As String
        Dim sql As String = String.Format(
            " " & vbCrLf & "SELECT mff_name FROM makefixform " & vbCrLf & "WHERE  mff_code = '{0}' " & vbCrLf & "GROUP BY mff_code ",
            SqlText(code))

        Dim dt As DataTable = My_SELECT(DbConnection, sql, WSREC.DBDir)

        Return If(dt.Rows.Count <> 0, CStr(dt.Rows(0)("mff_name")), "")
    End Function
    ''' <summary>
    ''' Only the exact, case-sensitive codes "B" and "C" map to base-list codes. Every other code
    ''' maps to "".
    ''' </summary>
    Private Function ConvertFixedFormCodeToBlCode(code As String) As String
        Select Case code
            Case "B"
                Return "B1"
            Case "C"
                Return "C1_2"
            Case Else
                Return String.Empty
        End Select
    End Function

    ''' <summary>
    ''' Returns a display title for fixed form "B" or "C", using the CF entries in the base list.
    ''' Any other code returns "" before any lookup is made.
    ''' </summary>
    Public Function GetFixedFormTitle(code As String) As String
        Dim blCode As String = ConvertFixedFormCodeToBlCode(code)

        If String.IsNullOrWhiteSpace(blCode) Then Return String.Empty

        Dim baseData As BaseListModel = BaseListData.GetModel(
            "bl_etc1, bl_etc2", String.Format("AND bl_gubun = 'CF' AND bl_code = '{0}'", blCode))

        Select Case code
            Case "B"
                ' For "B", bl_etc2 overrides the fixed default title when it is non-blank.
                Return If(String.IsNullOrWhiteSpace(baseData.etc2), "욕창위험도평가도구", baseData.etc2)
            Case Else
                ' Only "C" reaches this branch. A bl_etc1 starting with "2" selects the first
                ' suffix; anything else selects the second.
                Dim addHyphen As Boolean = Left(baseData.etc1, 1) = "2"

                Return "통증정도평가" & If(addHyphen, "기록지", "도구")
        End Select
    End Function

End Module
