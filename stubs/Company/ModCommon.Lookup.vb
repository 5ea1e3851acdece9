' Stand-in for the company library pelnodexModCommon (also named cspModCommon/rsModCommon): written from the callers in src/.
' This part: name lookups (doctor, kt codes, wj patients, baselist code names) and the doctor combo.
Imports DevComponents.DotNetBar.Controls
Imports MySql.Data.MySqlClient

Namespace pelnodexModCommon

    Partial Public Module modCommon

        Private Function FirstValue(db As String, sql As String, ParamArray nameValues() As Object) As String
            Dim dt As DataTable = SelectParams(db, sql, nameValues)
            Dim v As String = If(dt.Rows.Count > 0, Trim(dt.Rows(0)(0) & ""), "")
            dt.Dispose()
            Return v
        End Function

        Private Const DoctorOnDate As String = " FROM doctor WHERE doctor_code = @code AND doctor_ymd <= @ymd AND (doctor_jungji = '' OR doctor_jungji >= @ymd) "

        ''' <summary>The doctor's name on ymd (of department kwamok when given).</summary>
        Public Function doctorNameSeek(jinchal As String, ymd As String, Optional kwamok As String = "") As String
            Return FirstValue(WSREC.DBDir, "SELECT doctor_name" & DoctorOnDate & If(Trim(kwamok & "") <> "", "AND doctor_kwamok = @kw ", "") & "ORDER BY doctor_ymd DESC LIMIT 1",
                              "@code", If(jinchal, ""), "@ymd", If(ymd, ""), "@kw", Trim(kwamok & ""))
        End Function

        ''' <summary>The doctor's clinic label (doctor_myung) on ymd.</summary>
        Public Function jinchalMyungSeek(jinchal As String, ymd As String, saup As String) As String
            Return FirstValue(WSREC.DBDir, "SELECT doctor_myung" & DoctorOnDate & If(Trim(saup & "") <> "", "AND doctor_saup = @saup ", "") & "ORDER BY doctor_ymd DESC LIMIT 1",
                              "@code", If(jinchal, ""), "@ymd", If(ymd, ""), "@saup", Trim(saup & ""))
        End Function

        ''' <summary>The doctor's department code on ymd.</summary>
        Public Function KwamokSeek(conn As MySqlConnection, jinchal As String, ymd As String) As String
            Return FirstValue(WSREC.DBDir, "SELECT doctor_kwamok" & DoctorOnDate & "ORDER BY doctor_ymd DESC LIMIT 1", "@code", If(jinchal, ""), "@ymd", If(ymd, ""))
        End Function

        ''' <summary>The department name (kt code "16" & kwamok).</summary>
        Public Function KwamokNameSeek(conn As MySqlConnection, kwamok As String) As String
            Return ktMyungSeek("16" & Trim(kwamok & ""))
        End Function

        ''' <summary>The name of a common code (kt).</summary>
        Public Function ktMyungSeek(code As String) As String
            Return FirstValue(WSREC.DBDir, "SELECT kt_myung FROM kt WHERE kt_code = @code LIMIT 1", "@code", If(code, ""))
        End Function

        ''' <summary>The name of a code of a kind (baselist group = kind, bl_code = code, name in bl_myung);
        ''' kind "유형" falls back to the insurance types the viewer lists.</summary>
        Public Function CodeMyungSeek(kind As String, code As String, Optional withCode As Boolean = False, Optional defaultName As String = "", Optional trimName As Boolean = False) As String
            Dim name As String = FirstValue(WSREC.DBDir, "SELECT bl_myung FROM baselist WHERE bl_gubun = @g AND bl_code = @c LIMIT 1", "@g", If(kind, ""), "@c", If(code, ""))
            If name = "" AndAlso kind = "유형" Then
                Select Case Trim(code & "")
                    Case "04" : name = "보험"
                    Case "05" : name = "의급"
                    Case "06" : name = "일반"
                    Case "07" : name = "자보"
                    Case "08" : name = "산재"
                    Case "09" : name = "100%"
                End Select
            End If
            If name = "" Then name = If(defaultName, "")
            Return If(withCode AndAlso name <> "", Trim(code & "") & " " & name, name)
        End Function

        ''' <summary>The first/repeat visit name (baselist group 초재진).</summary>
        Public Function chojaeNameSeek(weibgu As String, chojae As String, ymd As String) As String
            Return CodeMyungSeek("초재진", chojae)
        End Function

        ''' <summary>The patient's name.</summary>
        Public Function cSunameSeek(chart As String, Optional saup As String = "") As String
            Return FirstValue(WSREC.DBDir, "SELECT wj_suname FROM wj WHERE wj_chart = @chart LIMIT 1", "@chart", If(chart, ""))
        End Function

        ''' <summary>The patient's resident number (plain values only, see DecryptValue).</summary>
        Public Function wjJuminSeek(chart As String, saup As String) As String
            Dim dt As DataTable = SelectParams(WSREC.DBDir, "SELECT wj_jumin, wj_enctype FROM wj WHERE wj_chart = @chart LIMIT 1", "@chart", If(chart, ""))
            Dim v As String = ""
            If dt.Rows.Count > 0 Then v = DecryptValue(Trim(dt.Rows(0)("wj_jumin") & ""), Trim(dt.Rows(0)("wj_enctype") & ""))
            dt.Dispose()
            Return v
        End Function

        ''' <summary>Fills a combo with the doctors working on ymd (text = name, value = code); addAll puts
        ''' "전체" (value "") first, clear empties the combo first, withCode shows the code before the name.</summary>
        Public Sub ComboSet_Doctor(combo As ComboBoxEx, ymd As String, addAll As Boolean, clear As Boolean, withCode As Boolean)
            If clear Then combo.Items.Clear()
            If addAll Then csCombo.ItemsAdd(combo, "전체", "")
            Dim dt As DataTable = SelectParams(WSREC.DBDir,
                "SELECT doctor_code, doctor_name FROM doctor WHERE doctor_ymd <= @ymd AND (doctor_jungji = '' OR doctor_jungji >= @ymd) " &
                "GROUP BY doctor_code, doctor_name ORDER BY doctor_code", "@ymd", If(ymd, ""))
            For Each r As DataRow In dt.Rows
                Dim code As String = Trim(r("doctor_code") & ""), name As String = Trim(r("doctor_name") & "")
                csCombo.ItemsAdd(combo, If(withCode, code & " " & name, name), code)
            Next
            dt.Dispose()
        End Sub

    End Module

End Namespace
