' Stand-in for the company library pelnodexModCommon (also named cspModCommon/rsModCommon): written from the callers in src/.
' This part: the data classes (one table each) and their models. GetList/GetModel(columns, whereAnd) run
' "SELECT columns FROM table WHERE 1=1 " & whereAnd, the condition being the caller's SQL; a column
' "xx_name" fills the model member "name".
Imports MySql.Data.MySqlClient

Namespace pelnodexModCommon

    ''' <summary>Shared SELECT/mapping for the data classes.</summary>
    Friend Module Repo

        Friend Function GetList(Of T)(table As String, db As String, columns As String, whereAnd As String) As List(Of T)
            Dim sql As String = "SELECT " & If(String.IsNullOrWhiteSpace(columns), "*", columns) & " FROM " & table & " WHERE 1=1 " & If(whereAnd, "")
            Dim dt As DataTable = modCommon.SelectParams(db, sql)
            Dim list As New List(Of T)
            For Each r As DataRow In dt.Rows
                list.Add(modCommon.MapRow(Of T)(r))
            Next
            dt.Dispose()
            Return list
        End Function

        Friend Function GetModel(Of T As New)(table As String, db As String, columns As String, whereAnd As String) As T
            Dim list = GetList(Of T)(table, db, columns, whereAnd & " LIMIT 1")
            Return If(list.Count > 0, list(0), New T)
        End Function

    End Module

    Public Class MRFormModel
        Public code As String
        Public Name As String
        Public essentiality As String
        Public deficiency As String
        Public fidelity As String
    End Class

    ''' <summary>The EMR form catalogue, emr.mrform.</summary>
    Public Class MRFormData
        Public Shared Function GetList(columns As String, whereAnd As String) As List(Of MRFormModel)
            Return Repo.GetList(Of MRFormModel)("mrform", "emr", columns, whereAnd & " ORDER BY mrf_code")
        End Function
    End Class

    Public Class EmrFormListModel
        Public Index As String
        Public Code As String
        Public Name As String
    End Class

    ''' <summary>The viewer's form lists per category, emrformlist (efl_index, efl_code, efl_name).</summary>
    Public Class EmrFormListRepository

        Private Shared Function Read(sql As String, ParamArray nameValues() As Object) As List(Of EmrFormListModel)
            Dim list As New List(Of EmrFormListModel)
            Dim dt As DataTable = modCommon.SelectParams(modCommon.WSREC.DBDir, sql, nameValues)
            For Each r As DataRow In dt.Rows
                list.Add(New EmrFormListModel With {.Index = r("efl_index") & "", .Code = r("efl_code") & "", .Name = r("efl_name") & ""})
            Next
            dt.Dispose()
            Return list
        End Function

        Public Shared Function GetAll() As List(Of EmrFormListModel)
            Return Read("SELECT efl_index, efl_code, efl_name FROM emrformlist ORDER BY efl_index, efl_code")
        End Function

        Public Shared Function GetAllByIndex(index As String) As List(Of EmrFormListModel)
            Return Read("SELECT efl_index, efl_code, efl_name FROM emrformlist WHERE efl_index = @index ORDER BY efl_code", "@index", index)
        End Function

        Public Shared Function Save(model As EmrFormListModel) As Boolean
            Return modCommon.ExecParams(modCommon.WSREC.DBDir, "INSERT INTO emrformlist (efl_index, efl_code, efl_name) VALUES (@index, @code, @name)",
                                        "@index", model.Index, "@code", model.Code, "@name", model.Name) > 0
        End Function

        ''' <summary>Deletes a category's rows; True when the delete ran, False when the server refused it.</summary>
        Public Shared Function DeleteAllByIndex(index As String) As Boolean
            Try
                modCommon.ExecParams(modCommon.WSREC.DBDir, "DELETE FROM emrformlist WHERE efl_index = @index", "@index", index)
                Return True
            Catch ex As MySql.Data.MySqlClient.MySqlException
                Return False
            End Try
        End Function

    End Class

    Public Class StayOverListModel
        Public auto As Integer
        Public saup As String
        Public index As String
        Public chart As String
        Public suname As String
        Public sex As String
        Public age As String
        Public bscode As String
        Public ibymd As String
        Public symd As String
        Public stime As String
        Public eymd As String
        Public etime As String
        Public rymd As String
        Public rtime As String
        Public reason As String
        Public tel As String
        Public hptel As String
        Public guardianname As String
        Public relation As String
        Public doctor As String
        Public doctorsign As Byte()
        Public nurse As String
        Public nursesign As Byte()
        Public damdang As String
        Public damdangsign As Byte()
        Public patsign As Byte()
        Public guardsign As Image
    End Class

    ''' <summary>Leave/overnight requests, stayoverlist.</summary>
    Public Class StayOverListData
        Public Shared Function GetList(columns As String, whereAnd As String) As List(Of StayOverListModel)
            Return Repo.GetList(Of StayOverListModel)("stayoverlist", modCommon.WSREC.DBDir, columns, whereAnd)
        End Function
        Public Shared Function GetModel(columns As String, whereAnd As String) As StayOverListModel
            Return Repo.GetModel(Of StayOverListModel)("stayoverlist", modCommon.WSREC.DBDir, columns, whereAnd)
        End Function
    End Class

    Public Class OperationModel
        Public Sub New()
        End Sub

        ''' <summary>From a row of its table.</summary>
        Public Sub New(row As DataRow)
            modCommon.FillFromRow(Me, row)
            ' op_symd is the operation date.
            If ymd Is Nothing AndAlso row.Table.Columns.Contains("op_symd") Then ymd = Trim(row("op_symd") & "")
        End Sub
        Public auto As Integer
        Public chart As String
        Public saup As String
        Public ymd As String
        Public weibgu As String
        Public yuhyung As String
        Public jinchal As String
    End Class

    ''' <summary>Operations, operation (op_symd is the operation date).</summary>
    Public Class OperationData
        Public Shared Function GetModel(columns As String, whereAnd As String) As OperationModel
            Dim dt = modCommon.SelectParams(modCommon.WSREC.DBDir, "SELECT " & columns & " FROM operation WHERE 1=1 " & whereAnd & " LIMIT 1")
            Dim m = If(dt.Rows.Count > 0, New OperationModel(dt.Rows(0)), New OperationModel)
            dt.Dispose()
            Return m
        End Function
    End Class

    Public Class OperationSubModel
        Public Sub New()
        End Sub

        ''' <summary>From a row of its table.</summary>
        Public Sub New(row As DataRow)
            modCommon.FillFromRow(Me, row)
        End Sub
        Public auto As Integer
        Public opauto As Integer
        Public opname As String
    End Class

    ''' <summary>Operation details, operationsub.</summary>
    Public Class OperationSubData
        Public Shared Function GetModel(columns As String, whereAnd As String) As OperationSubModel
            Return Repo.GetModel(Of OperationSubModel)("operationsub", modCommon.WSREC.DBDir, columns, whereAnd)
        End Function
    End Class

    Public Class BshModel
        Public auto As Integer
        Public Chart As String
        Public Ymd As String
        Public ibymd As String
        Public bscode As String
        Public jinchal As String
        Public fromjinchal As String
        Public request As String
        Public reply As String
        Public RequestEMRSignAuto As String
        Public TransferEMRSignAuto As String
    End Class

    ''' <summary>Bed/transfer history, bsh.</summary>
    Public Class BshData
        Public Shared Function GetModel(columns As String, whereAnd As String) As BshModel
            Return Repo.GetModel(Of BshModel)("bsh", modCommon.WSREC.DBDir, columns, whereAnd)
        End Function
    End Class

    Public Class WjModel
        Public suname As String
        Public sex As String
        Public birthday As String
    End Class

    ''' <summary>The patient master, wj.</summary>
    Public Class WjData
        ''' <summary>The patient's row (columns as asked; whereAnd appended when given).</summary>
        Public Shared Function GetModel(chart As String, columns As String, whereAnd As String, hanbang As Boolean) As WjModel
            Dim m = Repo.GetModel(Of WjModel)("wj", modCommon.WSREC.DBDir, columns,
                                            "AND wj_chart = '" & MySqlHelper.EscapeString(If(chart, "")) & "' " & If(whereAnd, ""))
            Return m
        End Function
    End Class

    Public Class DoctorModel
        Public code As String
        Public name As String
        Public saup As String
    End Class

    ''' <summary>Doctors by code and validity period, doctor.</summary>
    Public Class DoctorData

        ''' <summary>The condition for the doctor record valid on ymd.</summary>
        Public Shared Function GetWhereSql_InDoctor(ymd As String, jinchal As String) As String
            Dim y As String = MySqlHelper.EscapeString(If(ymd, ""))
            Return "AND doctor_code = '" & MySqlHelper.EscapeString(If(jinchal, "")) & "' AND doctor_ymd <= '" & y & "' " &
                   "AND (doctor_jungji = '' OR doctor_jungji >= '" & y & "') ORDER BY doctor_ymd DESC"
        End Function

        Public Shared Function GetModel(columns As String, whereAnd As String) As DoctorModel
            Return Repo.GetModel(Of DoctorModel)("doctor", modCommon.WSREC.DBDir, columns, whereAnd)
        End Function

        ''' <summary>The sign image of the doctor record valid on ymd.</summary>
        Public Shared Function GetSignImage(jinchal As String, ymd As String) As Image
            Dim dt = modCommon.SelectParams(modCommon.WSREC.DBDir,
                "SELECT doctor_sign FROM doctor WHERE doctor_code = @code AND doctor_ymd <= @ymd ORDER BY doctor_ymd DESC LIMIT 1",
                "@code", jinchal, "@ymd", ymd)
            Dim img As Image = Nothing
            If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(0)) Then img = modCommon.ImgLoad(DirectCast(dt.Rows(0)(0), Byte()))
            dt.Dispose()
            Return img
        End Function

    End Class

    Public Class InputModel
        Public Auto As Integer
        Public Chart As String
        Public Ymd As String
        Public Time As String
        Public RL As String
        Public section As String
        Public user As String
        Public var As String() = New String() {}
    End Class

    ''' <summary>Eye-exam results, input (in_header '1' = field names, '0' = readings; in_var0.. = var(i)).</summary>
    Public Class InputData

        Private ReadOnly _gubun As String

        Public Sub New(gubun As String)
            _gubun = gubun
        End Sub

        Private Shared Function Read(sql As String, ParamArray nameValues() As Object) As List(Of InputModel)
            Dim list As New List(Of InputModel)
            Dim dt As DataTable = modCommon.SelectParams(modCommon.WSREC.DBDir, sql, nameValues)
            Dim varCols As New SortedDictionary(Of Integer, String)
            For Each c As DataColumn In dt.Columns
                If c.ColumnName.StartsWith("in_var", StringComparison.OrdinalIgnoreCase) AndAlso IsNumeric(c.ColumnName.Substring(6)) Then
                    varCols(CInt(c.ColumnName.Substring(6))) = c.ColumnName
                End If
            Next
            For Each r As DataRow In dt.Rows
                Dim m = modCommon.MapRow(Of InputModel)(r)
                ReDim m.var(If(varCols.Count = 0, -1, varCols.Keys.Max()))
                For Each kv In varCols
                    m.var(kv.Key) = r(kv.Value) & ""
                Next
                list.Add(m)
            Next
            dt.Dispose()
            Return list
        End Function

        ''' <summary>Rows by the caller's condition; ordered by date and time when orderByDate.</summary>
        Public Shared Function GetList(columns As String, whereAnd As String, orderByDate As Boolean) As List(Of InputModel)
            Return Read("SELECT " & columns & " FROM input WHERE 1=1 " & whereAnd & If(orderByDate, " ORDER BY in_ymd, in_time", ""))
        End Function

        ''' <summary>The latest header row (field names) of this kind.</summary>
        Public Function GetHeaderModel(header As String) As InputModel
            Dim list = Read("SELECT * FROM input WHERE in_gubun = @g AND in_header = @h AND in_dc <> '1' ORDER BY in_auto DESC LIMIT 1", "@g", _gubun, "@h", header)
            Return If(list.Count > 0, list(0), New InputModel)
        End Function

        ''' <summary>The readings of this kind for a patient in a period.</summary>
        Public Function GetBodyModels(chart As String, symd As String, eymd As String) As List(Of InputModel)
            Return Read("SELECT * FROM input WHERE in_gubun = @g AND in_header = '0' AND in_chart = @chart AND in_ymd >= @s AND in_ymd <= @e AND in_dc <> '1' ORDER BY in_ymd, in_time, in_auto",
                        "@g", _gubun, "@chart", chart, "@s", symd, "@e", eymd)
        End Function

    End Class

    Public Class OdrModel
        Public code As String
        Public myung As String
        Public ilto As Double
        Public haesu As Integer
        Public chongto As Integer
        Public yongbup As String
        Public chamgo As String
    End Class

    ''' <summary>Orders, odr.</summary>
    Public Class OdrData
        Public Shared Function GetList(columns As String, whereAnd As String) As List(Of OdrModel)
            Return Repo.GetList(Of OdrModel)("odr", modCommon.WSREC.DBDir, columns, whereAnd)
        End Function
    End Class

    Public Class TabletImageModel
        Public Auto As Long
        Public Dup As Integer
    End Class

    ''' <summary>Tablet images, emr.tablet_image.</summary>
    Public Class TabletImageData
        Public Shared Function GetList(columns As String, whereAnd As String) As List(Of TabletImageModel)
            Return Repo.GetList(Of TabletImageModel)("tablet_image", "emr", columns, whereAnd & " AND ti_dc <> '1'")
        End Function

        Public Shared Function GetImageByAuto(auto As Long) As Image
            Dim dt = modCommon.SelectParams("emr", "SELECT ti_image FROM tablet_image WHERE ti_auto = @auto", "@auto", auto)
            Dim img As Image = Nothing
            If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(0)) Then img = modCommon.ImgLoad(DirectCast(dt.Rows(0)(0), Byte()))
            dt.Dispose()
            Return img
        End Function
    End Class

    Public Class EyeOpModel
        Public Sub New()
        End Sub

        ''' <summary>From a row of its table.</summary>
        Public Sub New(row As DataRow)
            modCommon.FillFromRow(Me, row)
        End Sub
        Public Auto As Integer
        Public Chart As String
        Public Ymd As String
    End Class

    Public Class programLogModel
        Public Auto As Integer
        Public Gubun As String
        Public User As String
        Public Name As String
        Public Computer As String
        Public computerIP As String
        Public Program As String
        Public subProgram As String
        Public Chart As String
        Public Bigo As String
        Public Reason As String
    End Class

    ''' <summary>User names, member.</summary>
    Public Class MemberRepository
        Public Shared Function GetName(userId As String) As String
            Dim dt = modCommon.SelectParams(modCommon.WSREC.DBDir, "SELECT user_name FROM member WHERE user_id = @id LIMIT 1", "@id", If(userId, ""))
            Dim name As String = If(dt.Rows.Count > 0, dt.Rows(0)(0) & "", "")
            dt.Dispose()
            Return name
        End Function
    End Class

    ''' <summary>Rooms and admissions.</summary>
    Public Class BedCodeHelper

        ''' <summary>A bed code as ward/room/bed, e.g. "ABCDEFGHI" -> "ABC/DEFG/HI".</summary>
        Public Shared Function GetBsCodeStr(bscode As String) As String
            Dim b As String = Trim(bscode & "")
            If b = "" Then Return ""
            Return Left(b, 3) & If(b.Length > 3, "/" & Mid(b, 4, 4), "") & If(b.Length > 7, "/" & Mid(b, 8, 2), "")
        End Function

        ''' <summary>Fills the admission (it) covering ymd, or the one starting on ibymd when given; both "" when none.</summary>
        Public Shared Sub IbwonExists(chart As String, ymd As String, ByRef ibymd As String, ByRef teymd As String)
            Dim dt As DataTable
            If Trim(ibymd & "") <> "" Then
                dt = modCommon.SelectParams(modCommon.WSREC.DBDir,
                    "SELECT it_ibymd, it_teymd FROM it WHERE it_chart = @chart AND it_ibymd = @ib AND it_dc <> '1' ORDER BY it_auto DESC LIMIT 1",
                    "@chart", chart, "@ib", Trim(ibymd))
            Else
                dt = modCommon.SelectParams(modCommon.WSREC.DBDir,
                    "SELECT it_ibymd, it_teymd FROM it WHERE it_chart = @chart AND it_ibymd <= @ymd AND (it_teymd = '' OR it_teymd >= @ymd) AND it_dc <> '1' ORDER BY it_ibymd DESC LIMIT 1",
                    "@chart", chart, "@ymd", ymd)
            End If
            If dt.Rows.Count > 0 Then
                ibymd = Trim(dt.Rows(0)("it_ibymd") & "")
                teymd = Trim(dt.Rows(0)("it_teymd") & "")
            Else
                ibymd = ""
                teymd = ""
            End If
            dt.Dispose()
        End Sub

    End Class

    ''' <summary>Hospital logos per business, setupimage.</summary>
    Public Class SetupData
        Public Shared Function GetLogoImage(saup As String) As Image
            Dim dt = modCommon.SelectParams(modCommon.WSREC.DBDir, "SELECT si_logo FROM setupimage WHERE si_saup = @saup LIMIT 1", "@saup", If(saup, ""))
            Dim img As Image = Nothing
            If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(0)) Then img = modCommon.ImgLoad(DirectCast(dt.Rows(0)(0), Byte()))
            dt.Dispose()
            Return img
        End Function
    End Class

    ''' <summary>EMR sign images, emrsign&lt;yyyy&gt; (auto = yyyy + 2 digits + es_auto).</summary>
    Public Class clsSign
        Public Shared Function GetEmrSignImage(auto As String) As Image
            Dim a As String = Trim(auto & "")
            If a.Length < 10 OrElse Not IsNumeric(a) Then Return Nothing
            Dim table As String = "emrsign" & Left(a, 4)
            If Not modCommon.TableExists(modCommon.WSREC.DBDir, table) Then Return Nothing
            Dim dt = modCommon.SelectParams(modCommon.WSREC.DBDir, "SELECT es_sign FROM " & table & " WHERE es_auto = @auto", "@auto", CLng(Mid(a, 7)))
            Dim img As Image = Nothing
            If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(0)) Then img = modCommon.ImgLoad(DirectCast(dt.Rows(0)(0), Byte()))
            dt.Dispose()
            Return img
        End Function
    End Class

    ''' <summary>Basic lookups.</summary>
    Public Class clsKicho
        ''' <summary>The sign of the doctor record valid on ymd.</summary>
        Public Shared Function getDoctorSign(jinchal As String, ymd As String) As Image
            Return DoctorData.GetSignImage(jinchal, ymd)
        End Function
    End Class

    ''' <summary>Patient master lookups.</summary>
    Public Class clsWj
        Public Structure WjStruct
            Public jinchal As String
        End Structure

        ''' <summary>The patient's doctor (wj_jinchal).</summary>
        Public Shared Function GetChartInfoModel(chart As String, ymd As String) As WjStruct
            Dim s As New WjStruct
            Dim dt = modCommon.SelectParams(modCommon.WSREC.DBDir, "SELECT wj_jinchal FROM wj WHERE wj_chart = @chart LIMIT 1", "@chart", If(chart, ""))
            If dt.Rows.Count > 0 Then s.jinchal = Trim(dt.Rows(0)(0) & "")
            dt.Dispose()
            Return s
        End Function
    End Class

    ''' <summary>The SMILE OP record images, eyeop.</summary>
    Public Class PrintManager
        Public Shared Function GetEyeOpBitmap(auto As Long) As Bitmap
            Dim dt = modCommon.SelectParams(modCommon.WSREC.DBDir, "SELECT eo_image FROM eyeop WHERE eo_auto = @auto", "@auto", auto)
            Dim img As Image = Nothing
            If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(0)) Then img = modCommon.ImgLoad(DirectCast(dt.Rows(0)(0), Byte()))
            dt.Dispose()
            Return DirectCast(img, Bitmap)
        End Function
    End Class

    ''' <summary>A dialysis record (cs2002.toorecord); Data holds the record's values as JSON.</summary>
    Public Class TooRecord
        Public Auto As Long
        Public GdAuto As Long
        Public Chart As String
        Public Ymd As String
        Public Data As String
    End Class

    Public Class ToorecordRepository
        Public Shared Function FindByGdAuto(gdAuto As Double) As TooRecord
            Dim dt = modCommon.SelectParams("cs2002", "SELECT tr_auto, tr_gdauto, tr_chart, tr_ymd, tr_data FROM toorecord WHERE tr_gdauto = @gd AND tr_dc <> '1' ORDER BY tr_auto DESC LIMIT 1", "@gd", CLng(gdAuto))
            Dim r As TooRecord = Nothing
            If dt.Rows.Count > 0 Then
                r = New TooRecord With {.Auto = CLng(dt.Rows(0)("tr_auto")), .GdAuto = CLng(dt.Rows(0)("tr_gdauto")),
                                        .Chart = dt.Rows(0)("tr_chart") & "", .Ymd = dt.Rows(0)("tr_ymd") & "", .Data = dt.Rows(0)("tr_data") & ""}
            End If
            dt.Dispose()
            Return r
        End Function
    End Class

End Namespace
