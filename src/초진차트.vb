' Builds a printable first-visit chart for one patient in the control's spreadsheet, with each
' field written into the cell whose tag matches it. GetSheetView drives the work. It clears the
' sheet with Clear, checks that the month's diagnosis table exists, loads patient and insurance
' details with baseInjukRead, and loads diagnoses with jsRead. It then reads the firstchart row
' through fcReadFromDR and writes everything via SetValue. The ChartRecord field and sheet 0 of
' spr are the shared state: Clear resets both and GetSheetView refills them. Any missing table or
' row makes GetSheetView return Nothing.
Imports FarPoint.Win.Spread
Imports pelnodexModCommon

Partial Public Class 초진차트
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Fetches every wj row for the chart, left-joined to its bh rows with the newest bh_chymd
    ''' first, and fills oeiR from one of them. Returns False only when the chart has no wj row at
    ''' all. Null bh columns from the join become empty strings through the &amp; "" appends.
    ''' </summary>
    Public Function baseInjukRead(Saup As String, Ymd As String, Chart As String, Weibgu As String, Yuhyung As String, Jinchal As String, ByRef oeiR As emrInjukRecord) As Boolean
        Dim myDt As DataTable = Nothing
        Dim SQL As String = "", sDr() As DataRow, sR As DataRow

        '차트기준 수진자정보
        SQL = " SELECT bh_yuhyung, bh_chymd, wj_suname, wj_csuname, wj_juso, wj_tel, wj_hptel, wj_enctype, "
        SQL &= " bh_saupkiho, bh_jungno, bh_piboname, bh_enctype, bh_kwange, bh_jongbl, bh_upchemyung, bh_sungkiho, "
        SQL &= " (SELECT jh_saupmyung FROM jh WHERE jh_saupkiho = bh_saupkiho) saupmyung, "
        ' The decrypt expressions are aliased wjjumin and bhpibojumin, and the row is later read
        ' by those alias names.
        SQL &= Decryptsql("wj_jumin", "wjjumin") & ", " & Decryptsql("bh_pibojumin", "bhpibojumin")
        SQL &= " FROM wj "
        SQL &= " LEFT JOIN bh "
        SQL &= " ON wj_chart = bh_chart "
        SQL &= " WHERE wj_chart = '" & SqlValue(Chart) & "' "
        SQL &= " ORDER BY bh_chymd DESC "
        myDt = My_SELECT(DbConnection, SQL, WSREC.DBDir)
        If myDt.Rows.Count = 0 Then
            myDt.Dispose() : myDt = Nothing
            Return False
        End If

        ' Takes the newest bh row of the requested Yuhyung dated on or before Ymd. The string
        ' comparison orders correctly only when both values use the same fixed-width digit format.
        sDr = myDt.Select("bh_yuhyung = '" & Yuhyung & "' AND bh_chymd <= '" & Ymd & "' ", "bh_chymd DESC")
        If sDr.Length > 0 Then
            sR = sDr(0)
        Else
            ' With no matching row, the newest row of any type is used instead.
            sR = myDt.Rows(0)
        End If

        oeiR.Saup = Saup
        oeiR.Weibgu = Weibgu
        ' A Weibgu of "2" is labelled outpatient and every other value inpatient.
        oeiR.weibName = If(oeiR.Weibgu = "2", "외래", "입원")
        oeiR.Chart = Chart
        oeiR.Yuhyung = Yuhyung
        oeiR.yuhyungName = YuhyungNameSeek(oeiR.Yuhyung)
        oeiR.Jinchal = Jinchal
        oeiR.Ymd = Ymd
        oeiR.jinchalName = jinchalNameSeek(oeiR.Jinchal, oeiR.Ymd, oeiR.docName, oeiR.docMeonheo)
        oeiR.Suname = Trim(sR.Item("wj_suname") & "")
        oeiR.CSuname = Trim(sR.Item("wj_csuname") & "")
        ' The resident number is decrypted with the enctype stored in the same row. Sex, age and
        ' birthday are all derived from it, so it must be set first.
        oeiR.Jumin = DecryptValue(Trim(sR.Item("wjjumin") & ""), Trim(sR.Item("wj_enctype") & ""))
        oeiR.Sex = sexSeek(oeiR.Jumin)
        ' Only the first three characters of NaiGaesan's result go through Val, which keeps just
        ' their leading number.
        oeiR.Age = Val(Strings.Left(NaiGaesan(oeiR.Ymd, oeiR.Jumin), 3))
        oeiR.birthDay = birthDaySeek(oeiR.Jumin)
        oeiR.saupKiho = Trim(sR.Item("bh_saupkiho") & "")
        oeiR.saupkihoName = Trim(sR.Item("saupmyung") & "")
        oeiR.jungNo = Trim(sR.Item("bh_jungno") & "")
        oeiR.piboName = Trim(sR.Item("bh_piboname") & "")
        oeiR.piboJumin = DecryptValue(Trim(sR.Item("bhpibojumin") & ""), Trim(sR.Item("bh_enctype") & ""))
        oeiR.baseGumsa = baseLabSeek(oeiR.Chart, oeiR.Ymd)

        oeiR.Juso = Trim(sR.Item("wj_juso") & "")
        oeiR.HP = Trim(sR.Item("wj_hptel") & "")
        oeiR.Tel = Trim(sR.Item("wj_tel") & "")
        oeiR.Kwangae = Trim(sR.Item("bh_kwange") & "")
        oeiR.Jongbl = Trim(sR.Item("bh_jongbl") & "")
        oeiR.Upchemyung = Trim(sR.Item("bh_upchemyung") & "")
        oeiR.Sungkiho = Trim(sR.Item("bh_sungkiho") & "")

        myDt.Dispose() : myDt = Nothing

        Return True

    End Function

    ''' <summary>
    ''' Grid lines and headers are hidden so the sheet prints as a form. Every row up to and
    ''' including the one named "Frozen" is frozen; if that row's index is 5, six rows freeze.
    ''' </summary>
    Public Sub New()

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent()를 호출한 다음에 초기화 코드를 추가하십시오.
        With spr.Sheets(0)
            .HorizontalGridLine = New FarPoint.Win.Spread.GridLine(GridLineType.None)
            .VerticalGridLine = New FarPoint.Win.Spread.GridLine(GridLineType.None)
            .RowHeader.Visible = False
            .ColumnHeader.Visible = False
            .FrozenRowCount = .Rows("Frozen").Index + 1
        End With

    End Sub

    ''' <summary>
    ''' Returns the sheet to its blank layout before each load. Header cells are emptied, section
    ''' titles come from BaseListR.초진차트H for the given Jinchal, and every section row gets its
    ''' default height back and is shown again.
    ''' </summary>
    Friend Sub Clear(Optional Jinchal As String = "")
        Dim iCnt As Integer

        ChartRecord = Nothing

        SetValue("차트번호", Nothing)
        SetValue("초진일자", Nothing)
        SetValue("초진시간", Nothing)
        SetValue("주치의", Nothing)
        SetValue("주치의서명", Nothing)
        SetValue("수진자명", Nothing)
        SetValue("성별/연령", Nothing)
        SetValue("종별", Nothing)
        SetValue("생년월일", Nothing)
        SetValue("사업장기호", Nothing)
        SetValue("명칭", Nothing)
        SetValue("증번호", Nothing)
        SetValue("피보성명", Nothing)
        SetValue("가해자명", Nothing)
        SetValue("보험사명", Nothing)
        SetValue("차량번호", Nothing)
        ' The relationship cell gets the lookup of an empty code rather than Nothing.
        SetValue("관계", CodeMyungSeek("관계", Nothing))
        SetValue("전화번호", Nothing)
        SetValue("휴대폰번호", Nothing)
        SetValue("주소", Nothing)

        Dim iH = BaseListR.초진차트H(Jinchal)
        SetValue("Header_C/C", iH.CC)
        SetValue("Header_P/I", iH.PI)
        SetValue("Header_P/Hx", iH.PHx)
        SetValue("Header_S/Hx", iH.SHx)
        SetValue("Header_F/Hx", iH.FHx)
        SetValue("Header_ROS", iH.ROS)
        SetValue("Header_PLAN", iH.PLAN)

        With spr.Sheets(0)
            iCnt = SetValue("병명", Nothing)
            .Rows(iCnt).Height = 45

            ' These tags must match the hangMok list in GetSheetView. That method hides empty
            ' sections, so this loop is what makes them visible again for the next chart.
            For Each Item In New String() {"C/C", "P/I", "P/Hx", "S/Hx", "F/Hx", "ROS", "PLAN", "SE", "LAB", "DIAG"}
                iCnt = SetValue(Item, Nothing)
                .Rows(iCnt).Height = 100
                .Rows(iCnt).Visible = True
            Next
        End With

    End Sub

    ''' <summary>
    ''' True only when GetSheetView produced a sheet.
    ''' </summary>
    Friend Function DataLoad(Saup As String, Chart As String, Ymd As String, Weibgu As String, Yuhyung As String, Jinchal As String, Optional OnlyMainSk As Boolean = False, Optional NotShowSk As Boolean = False) As Boolean

        Return If(GetSheetView(Saup, Chart, Ymd, Weibgu, Yuhyung, Jinchal, OnlyMainSk, NotShowSk) Is Nothing, False, True)

    End Function

    ''' <summary>
    ''' Maps one firstchart row onto a new ChartRecord, which is both stored in the field and
    ''' returned.
    ''' </summary>
    Friend Function fcReadFromDR(ByVal dRc As DataRow) As clsSprDisp.FirstChartRecord

        ' Shorthand for reading a column of dRc by name.
        Dim qS As FieldNameSelector(Of String, Object) = Function(fN) dRc.Item(fN)

        ChartRecord = New clsSprDisp.FirstChartRecord
        ChartRecord.Auto = qS("fc_auto")
        ChartRecord.Saup = Trim(qS("fc_saup") & "")
        ChartRecord.Chart = Trim(qS("fc_chart") & "")
        ChartRecord.Suname = cSunameSeek(ChartRecord.Chart)
        ChartRecord.Weibgu = Trim(qS("fc_weibgu") & "")
        ChartRecord.Yuhyung = Trim(qS("fc_yuhyung") & "")
        ChartRecord.fYmd = Trim(qS("fc_fymd") & "")
        ChartRecord.Time = Trim(qS("fc_time") & "")
        ChartRecord.Jinchal = Trim(qS("fc_jinchal") & "")
        ChartRecord.Sex = Trim(qS("fc_sex") & "")
        ChartRecord.Age = Trim(qS("fc_age") & "")
        ' The free-text sections are not trimmed, so their leading spaces and line layout reach
        ' the cells unchanged.
        ChartRecord.CC = qS("fc_cc") & ""
        ChartRecord.PI = qS("fc_pi") & ""
        ChartRecord.PHx = qS("fc_phx") & ""
        ChartRecord.SHx = qS("fc_shx") & ""
        ChartRecord.FHx = qS("fc_fhx") & ""
        ChartRecord.ROS = qS("fc_ros") & ""
        ChartRecord.Plan = qS("fc_plan") & ""
        ChartRecord.SE = qS("fc_se") & ""
        ChartRecord.LAB = qS("fc_lab") & ""
        ChartRecord.DIAG = qS("fc_diag") & ""
        ' When no stored signature image decodes, the doctor's registered signature for that
        ' Jinchal and visit date is used.
        ChartRecord.inSignImage = modEMRManagement.EMRSignRead(qS("fc_insign"))
        If ChartRecord.inSignImage Is Nothing Then
            ChartRecord.inSignImage = clsKicho.getDoctorSign(ChartRecord.Jinchal, ChartRecord.fYmd)
        End If

        Return ChartRecord

    End Function

    ''' <summary>
    ''' Writes Value into the first cell of sheet 0 tagged CellTag and returns that cell's row
    ''' index, or -1 when no cell carries the tag.
    ''' </summary>
    Private Function SetValue(ByVal CellTag As String, ByVal Value As Object) As Integer
        Dim xC = spr.Sheets(0).GetCellFromTag(Nothing, CellTag)

        If xC IsNot Nothing Then
            xC.Value = Value
            Return xC.Row.Index
        End If

        Return -1

    End Function

    ''' <summary>
    ''' Returns Nothing if the monthly diagnosis table is missing, the chart has no patient row, or
    ''' no non-cancelled firstchart row matches.
    ''' </summary>
    Public Function GetSheetView(Saup As String, Chart As String, Ymd As String, Weibgu As String, Yuhyung As String, Jinchal As String, Optional OnlyMainSk As Boolean = False, Optional NotShowSk As Boolean = False, Optional showTime As Boolean = False, Optional 상병구분출력안함 As Boolean = False) As SheetView
        Clear(Jinchal)

        Dim tHanbang As Boolean
        Dim jsTbl As String
        Dim iR As New emrInjukRecord
        ' Slot 0 stays unused because jsRead fills from index 1. A length above 1 therefore means
        ' at least one diagnosis was read.
        Dim skR(0) As clsSprDisp.emrSkRecord

        ' This flag picks MisDir or JinryoDir as the database prefix, and jsRead receives it so it
        ' queries the same database.
        tHanbang = (WorkKwaSuRecords(Val(Saup)).kSetup11 = "Y")
        ' Diagnoses live in monthly tables named "js" plus the first six characters of Ymd.
        jsTbl = "js" & Strings.Left(Ymd, 6)

        If Not TableExists(If(tHanbang, WSREC.MisDir, WSREC.JinryoDir) & Saup, jsTbl) Then Return Nothing

        If Not baseInjukRead(Saup, Ymd, Chart, Weibgu, Yuhyung, Jinchal, iR) Then Return Nothing

        ' Skipping jsRead leaves skR at length 1, so the diagnosis cell stays blank.
        If Not NotShowSk Then
            jsRead(iR, skR, jsTbl, OnlyMainSk, tHanbang)
        End If

        Dim SQL As String = " SELECT * FROM firstchart "
        SQL &= " WHERE fc_chart = '" & SqlValue(Chart) & "' "
        SQL &= " AND fc_fymd = '" & SqlValue(Ymd) & "' "
        ' Blank values give Val 0, so each of these filters applies only when its argument is set.
        ' Yuhyung "07" filters, but "01" does not.
        If Val(Weibgu) > 0 Then SQL &= " AND fc_weibgu = '" & SqlValue(Weibgu) & "' "
        If Val(Yuhyung) >= 4 Then SQL &= " AND fc_yuhyung = '" & SqlValue(Yuhyung) & "' "
        If Val(Jinchal) > 0 Then SQL &= " AND fc_jinchal = '" & SqlValue(Jinchal) & "' "
        ' Rows with fc_dc "1" are excluded.
        SQL &= " AND fc_dc <> '1' "
        Dim fDt = My_SELECT(DbConnection, SQL, WSREC.DBDir)
        If fDt.Rows.Count = 0 Then fDt.Dispose() : Return Nothing

        ' Only the first returned row is used, and the query has no ORDER BY.
        Dim fR = fcReadFromDR(fDt.Rows(0))
        fDt.Dispose()

        Me.spr.SuspendLayout()

        With spr.Sheets(0)
            ' A time of "0930" becomes "09:30".
            Dim sTime = Strings.Left(fR.Time, 2) & ":" & Mid(fR.Time, 3, 2)
            SetValue("차트번호", fR.Chart)
            SetValue("초진일자", vbFormat(fR.fYmd, "0000-00-00") + If(showTime = True, " " + sTime, ""))

            Dim jName As String = Nothing, docname As String = ""
            Dim cnt As Integer, txtpos As Integer
            jinchalNameSeek(fR.Jinchal, fR.fYmd, jName, docname)
            SetValue("주치의", jName)

            If Not fR.inSignImage Is Nothing Then
                SetValue("주치의서명", fR.inSignImage)
            End If
            SetValue("수진자명", fR.Suname)
            SetValue("성별/연령", fR.Sex & "/" & fR.Age)
            SetValue("종별", iR.Jongbl)
            SetValue("생년월일", vbFormat(iR.birthDay, "0000-00-00"))
            SetValue("사업장기호", iR.saupKiho)
            SetValue("명칭", iR.saupkihoName)
            SetValue("증번호", iR.jungNo)
            SetValue("피보성명", iR.piboName)

            ' For type "07" the Sungkiho, saupkihoName and Upchemyung fields fill the offender,
            ' insurer and vehicle cells.
            If iR.Yuhyung = "07" Then
                SetValue("가해자명", iR.Sungkiho)
                SetValue("보험사명", iR.saupkihoName)
                SetValue("차량번호", iR.Upchemyung)
            End If

            SetValue("관계", CodeMyungSeek("관계", iR.Kwangae))
            SetValue("전화번호", iR.Tel)
            SetValue("휴대폰번호", iR.HP)
            SetValue("주소", iR.Juso)

            cnt = 0
            If skR IsNot Nothing AndAlso skR.Length > 1 Then
                Dim skList = New List(Of String)

                ' Rows arrive ordered by js_dup, so index 1 is labelled the main diagnosis and
                ' later ones secondary. Any row with Ju "3" is labelled an excluded diagnosis
                ' instead.
                For xci = 1 To UBound(skR)
                    Dim sR = skR(xci)
                    Dim L_side As String = Nothing

                    ' L, R and B mark left, right and both sides, and D marks a suspected
                    ' diagnosis; any other code adds no prefix.
                    Select Case sR.Part
                        Case "L" : L_side = "(좌측)"
                        Case "R" : L_side = "(우측)"
                        Case "B" : L_side = "(양측)"
                        Case "D" : L_side = "(의증)"
                    End Select

                    If 상병구분출력안함 = False Then
                        If sR.Ju = "3" Then
                            sR.skName = "【배제진단】" & L_side & sR.skName
                        Else
                            sR.skName = If(xci = 1, "【주상병】", "【부상병】") & L_side & sR.skName
                        End If
                    Else
                        sR.skName = L_side & sR.skName
                    End If

                    ' Each line is the code, five spaces, then the name, and lines are joined with
                    ' CRLF.
                    skList.Add(sR.skCode & Space(5) & sR.skName)
                Next

                txtpos = SetValue("병명", Join(skList.ToArray, vbCrLf))
                cnt = .Rows(txtpos).GetPreferredHeight
                ' The row grows only past its default of 45, adding 10% to the preferred height.
                If cnt > 45 Then .Rows(txtpos).Height = cnt * 1.1
            End If

            Dim hangMok As String(,) = {{"C/C", fR.CC}, {"P/I", fR.PI}, {"P/Hx", fR.PHx}, {"S/Hx", fR.SHx}, _
                                        {"F/Hx", fR.FHx}, {"ROS", fR.ROS}, {"PLAN", fR.Plan}, _
                                        {"SE", fR.SE}, {"LAB", fR.LAB}, {"DIAG", fR.DIAG}}

            For iRow = 0 To UBound(hangMok, 1)
                Dim cellTag = hangMok(iRow, 0)
                Dim cellText = hangMok(iRow, 1)

                ' Filled sections grow past the default of 100 by 10%, so a preferred 150 becomes
                ' 165; empty sections are hidden.
                If cellText <> "" Then
                    txtpos = SetValue(cellTag, cellText)
                    cnt = .GetPreferredRowHeight(txtpos)
                    If cnt > 100 Then .Rows(txtpos).Height = cnt * 1.1
                Else
                    Dim xC = spr.Sheets(0).GetCellFromTag(Nothing, cellTag)
                    If xC IsNot Nothing Then .Rows(xC.Row.Index).Visible = False
                End If
            Next

            ' The print footer is a centred formatted string carrying the business name of the
            ' chart's saup.
            .PrintInfo.Footer = "/c/fn""돋움""/fz""16""/fb0/fi0/fu0/fk0/fs1" & WorkKwaSuRecords(Val(fR.Saup)).SangHo & "/n "

        End With

        Me.spr.ResumeLayout()

        Return spr.Sheets(0)
    End Function

    ''' <summary>
    ''' Appends the visit's diagnoses to oesR from index 1 onward. It returns False and leaves oesR
    ''' untouched when none are found. With OnlyMainSk only the lowest js_dup row is read.
    ''' </summary>
    Private Function jsRead(ByVal oeiR As emrInjukRecord, ByRef oesR As clsSprDisp.emrSkRecord(), ByVal jsTbl As String, ByVal OnlyMainSk As Boolean, Optional ByVal tHanbang As Boolean = False) As Boolean
        Dim myDt As DataTable = Nothing
        Dim SQL As String = ""

        '진료기준 상병읽기
        SQL = " SELECT * FROM " & jsTbl & " "
        SQL &= vbLf & " WHERE js_saup = '" & SqlValue(oeiR.Saup) & "' "
        SQL &= vbLf & " AND js_weibgu = '" & SqlValue(oeiR.Weibgu) & "' "
        SQL &= vbLf & " AND js_chart = '" & SqlValue(oeiR.Chart) & "' "
        SQL &= vbLf & " AND js_yuhyung = '" & SqlValue(oeiR.Yuhyung) & "' "
        ' Filtering by doctor happens only for outpatients, when either saup setting is on and the
        ' global Setup250 is "Y".
        If (UCase(Trim(WorkKwaSuRecords(oeiR.Saup).kSetup10)) = "M" Or
            UCase(Trim(WorkKwaSuRecords(oeiR.Saup).kSetup28)) = "Y") And
            Trim(oeiR.Weibgu) = "2" And
            Trim(WSREC.Setup250) = "Y" Then
            SQL &= vbLf & " AND js_jinchal = '" & SqlValue(oeiR.Jinchal) & "' "
        End If
        SQL &= vbLf & " AND js_ymd = '" & SqlValue(oeiR.Ymd) & "' "
        SQL &= vbLf & " ORDER BY js_dup ASC "
        If OnlyMainSk Then
            SQL &= vbLf & " LIMIT 1 "
        End If

        myDt = My_SELECT(DbConnection, SQL, IIf(tHanbang, WSREC.MisDir & oeiR.Saup, WSREC.JinryoDir & oeiR.Saup))

        If myDt.Rows.Count = 0 Then myDt = Nothing : Return False
        Dim iCnt As Long = 0

        For Each dR As DataRow In myDt.Rows
            iCnt += 1
            ' The array is grown one slot per row with its contents kept, so index 0 stays empty.
            ReDim Preserve oesR(iCnt)
            oesR(iCnt) = Nothing
            With oesR(iCnt)
                .Seq = iCnt
                .skCode = Trim(dR.Item("js_skcode") & "") '상병번호
                .Ju = Trim(dR.Item("js_etc1") & "") '주부구분(JUBU : 주상병, 부상병)
                .skName = Trim(dR.Item("js_etc4") & "") '비급여상병명
                ' A blank js_etc4 name falls back to a lookup by code and visit date.
                If Trim(.skName) = "" Then .skName = skNameSeek(.skCode, oeiR.Ymd, tHanbang)
                .Part = Trim(dR.Item("js_part") & "")
                .Kwamok = Trim(dR.Item("js_kwamok") & "")  '과목코드
                ' Department names are looked up under the code "16" followed by the department
                ' code.
                .kwamokName = ktMyungSeek("16" & .Kwamok) '과목명
                .Sanghae = Trim(dR.Item("js_sanghae") & "") '상해외인
                .vCode = Trim(dR.Item("js_specialcode") & "") '특정기호
            End With
        Next
        myDt = Nothing

        Return True

    End Function

    ''' <summary>
    ''' A null value becomes an empty string. Everything else is escaped by MySqlHelper.EscapeString
    ''' so it can sit inside a quoted SQL literal.
    ''' </summary>
    Private Function SqlValue(ByVal Value As String) As String
        If Value Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(Value)
    End Function

End Class
