' Lets the user pick one claim batch for a chosen month and then pick patients from it, handing
' the choices back through ListChart. 조회 loads the month's chasulist rows into the upper grid and
' stores each row's ChasulistRecord in the Tag of its 구분 cell. Clicking an upper row reads that
' record back and calls PatientListLoad, which fills the lower grid and stores a giRecord in each
' row's C cell. 추가 turns the checked lower rows into "chart|start|end" strings, stores them in
' ListChart and closes the form; closing any other way leaves ListChart as it was.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread

Partial Public Class frm청구환자리스트

    Sub New()

        ' 디자이너에서 이 호출이 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        SpreadSetCursor(Me)


        ' Defaults to today, so the first query uses the current month.
        Me.dtpSYmd.Value = Date.Now

        '해당화면 그리드 세팅
        Me.spr차수리스트.Sheets(0).RowCount = 0
        Me.spr환자리스트.Sheets(0).RowCount = 0

    End Sub

    ''' <summary>
    ''' Written only by btn추가_Click, just before the form closes; each entry is chart, start date
    ''' and end date joined by "|".
    ''' </summary>
    Friend ListChart As List(Of String)

    Private Sub chasulistLoad()
        Me.spr차수리스트.Sheets(0).RowCount = 0

        Dim SQL As String = Nothing

        ' The month key is six digits, year then month, e.g. "202403", and it is built from the
        ' date picker rather than typed text.
        Dim args As String = Format(Me.dtpSYmd.Value, "yyyyMM")


        SQL = " SELECT cl_yh, cl_saup, cl_weibgu, cl_sde, cl_gubun," &
              " cl_chasu, cl_yuhyung, cl_week, cl_chunggu, cl_symd, cl_eymd" &
              " FROM chasulist "
        SQL = SQL & " WHERE cl_ym = '" & args & "' "
        SQL = SQL & " ORDER BY cl_yh, cl_weibgu, cl_chasu, cl_gubun, cl_yuhyung, cl_week "

        Dim dt As DataTable = My_SELECT(DbConnection, SQL, WSREC.DBDir)

        ' When nothing is found, the grid keeps the zero rows set at the top of the method.
        If (dt.Rows.Count > 0) Then

            With Me.spr차수리스트.Sheets(0)
                .RowCount = dt.Rows.Count

                Dim i = -1
                For Each dr As DataRow In dt.Rows
                    ' ChasulistRecord is a Structure, so Nothing gives a value whose fields are
                    ' all Nothing; Etc3 is never filled here, so GetChungguYuhyung sees Nothing
                    ' and code "2" shows 누락청구.
                    Dim chsRec As ChasulistRecord = Nothing
                    With chsRec

                        ' Ym is not a selected column; it is copied from the query month because
                        ' PatientListLoad builds the table name from it.
                        .Ym = args                                             '년월
                        .Yh = Trim(dr("cl_yh") & "")                           '한양구분
                        .Saup = Trim(dr("cl_saup") & "")                       '사업자번호
                        .Weibgu = Trim(dr("cl_weibgu") & "")                    '외입구분  1-입원, 그 외-외래
                        .Sde = Trim(dr("cl_sde") & "")                         '구분
                        .Gubun = Trim(dr("cl_gubun") & "")                     '청구구분
                        .Chasu = Trim(dr("cl_chasu") & "")                     '차수
                        .Yuhyung = Trim(dr("cl_yuhyung") & "")                 '유형
                        .Week = Trim(dr("cl_week") & "")                       '청구단위
                        .ChungGu = Trim(dr("cl_chunggu") & "")                 '청구유형
                        .Symd = Trim(dr("cl_symd") & "")                       '시작일
                        .Eymd = Trim(dr("cl_eymd") & "")                       '종료일
                    End With

                    i += 1
                    ' The whole record rides in this cell's Tag; spr차수리스트_CellClick reads it back
                    ' from the same 구분 column, so the two column names must match.
                    With .Cells(i, .Columns("구분").Index)
                        .Tag = chsRec
                        ' Only "1" shows 한방; any other value, including empty, shows 양방.
                        .Value = If(chsRec.Yh = "1", "한방", "양방")
                    End With

                    .Cells(i, .Columns("외/입").Index).Value = If(chsRec.Weibgu = "1", "입원", "외래")
                    .Cells(i, .Columns("차수").Index).Value = chsRec.Chasu
                    .Cells(i, .Columns("청구구분").Index).Value = GetChungguGubun(chsRec.Gubun, chsRec.Yuhyung)
                    .Cells(i, .Columns("유형").Index).Value = CodeMyungSeek("유형", chsRec.Yuhyung, False, "", False)
                    .Cells(i, .Columns("청구단위").Index).Value = GetChungguDanwi(chsRec.Week)
                    .Cells(i, .Columns("청구유형").Index).Value = GetChungguYuhyung(chsRec.ChungGu, chsRec.Etc3)
                Next

            End With
        End If


        dt.Dispose()
    End Sub

    ''' <summary>
    ''' Unknown or empty codes fall to 원청구; only code "2" also depends on Etc3, giving 추가청구 when
    ''' Etc3 is "1".
    ''' </summary>
    Private Function GetChungguYuhyung(ByVal Chunggu As String, ByVal Etc3 As String) As String
        Dim rv As String = ""

        Select Case Chunggu
            Case "1"
                rv = "보완청구"
            Case "2"
                rv = If(Etc3 = "1", "추가청구", "누락청구")
            Case "3"
                rv = "분리청구"
            Case "4"
                rv = "누락청구"
            Case Else
                rv = "원청구"
        End Select

        Return rv
    End Function

    ''' <summary>
    ''' "0" gives 월단위, "1" to "6" give e.g. "3주차" for "3", and anything else, including empty, gives
    ''' 월통합.
    ''' </summary>
    Private Function GetChungguDanwi(ByVal Week As String) As String
        Dim rv As String = ""

        Select Case Week
            Case "0"
                rv = "월단위"
            Case "1", "2", "3", "4", "5", "6"
                rv = Week & "주차"
            Case Else
                rv = "월통합"
        End Select

        Return rv
    End Function

    ''' <summary>
    ''' LCase makes the code case-insensitive, so "B" with Yuhyung "05" gives 의료급여; an unmatched
    ''' code returns Nothing.
    ''' </summary>
    Private Function GetChungguGubun(ByVal Gubun As String, ByVal Yuhyung As String) As String
        Dim rv As String = Nothing

        Select Case LCase(Gubun)
            Case "b" '건강보험, 의료급여
                rv = If(Yuhyung = "05", "의료급여", "건강보험")

            Case "c" '의료급여외국인노숙자
                rv = "의료급여외국인노숙자"

            Case "i" '일반
                rv = "일반"

            Case "j" '자보
                rv = "자보"

            Case "k" '자보장기요양
                rv = "자보장기요양"

            Case "s" '산재
                rv = "산재"

            Case "f" '산재후유증상
                rv = "산재후유증상"

            Case "h" '보험100%
                rv = "보험100%"

            Case "n" '정신과정액
                rv = "정신과정액"

            Case "p" '정신과낮병동
                rv = "정신과낮병동"

            Case "l" '장기요양
                rv = "장기요양" & If(Yuhyung = "05", "(의급)", "(보험)")

            Case "m" '보훈무자격자
                rv = "보훈무자격자"

            Case "o" '보훈DRG
                rv = "보훈DRG"

            Case "w" '호스피스
                rv = "호스피스" & If(Yuhyung = "05", "(의급)", "(보험)")

            Case "t" '의료급여투석정액
                rv = "의료급여투석정액"

            Case "x" '가정형호스피스
                rv = "가정형호스피스" & If(Yuhyung = "05", "(의급)", "(보험)")

        End Select

        Return rv
    End Function


    Private Sub btn조회_Click(sender As Object, e As EventArgs) Handles btn조회.Click
        chasulistLoad()
    End Sub

    Private Sub spr차수리스트_CellClick(sender As Object, e As CellClickEventArgs) Handles spr차수리스트.CellClick
        With Me.spr차수리스트.Sheets(0)
            ' Header clicks are ignored, and so is a click on an empty grid.
            If (e.ColumnHeader) Then
                Return
            End If

            If .RowCount = 0 Then
                Return
            End If

            ' Unboxes the record stored by chasulistLoad.
            Dim chsRec As ChasulistRecord = CType(.Cells(e.Row, .Columns("구분").Index).Tag, ChasulistRecord)

            PatientListLoad(chsRec)
        End With
    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes so a value stays inside its quoted literal, e.g. a'b\c
    ''' becomes a''b\\c.
    ''' </summary>
    Private Function SqlEscape(ByVal value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

    Private Sub PatientListLoad(ByVal clR As ChasulistRecord)

        Me.spr환자리스트.Sheets(0).RowCount = 0

        Dim SQL As String = Nothing
        Dim spSaup As String = Nothing
        ' One table per batch, named from Sde, Gubun, Chasu and Ym, e.g. "1", "b", "2", "202403"
        ' gives gi1b2202403.
        Dim spTbl As String = "gi" & clR.Sde & clR.Gubun & clR.Chasu & clR.Ym

        ' Oriental-medicine batches (Yh "1") read from Setup39 for inpatients or Setup38
        ' otherwise, and all others from DiskDir or GdiskDir; the business number is appended to
        ' the chosen path.
        Select Case clR.Yh
            Case "1"
                spSaup = If(clR.Weibgu = "1", WSREC.Setup39, WSREC.Setup38) & clR.Saup
            Case Else
                spSaup = If(clR.Weibgu = "1", WSREC.DiskDir, WSREC.GdiskDir) & clR.Saup
        End Select

        SQL = " SELECT gi_chart, gi_yuhyung, gi_suname, gi_chymd, gi_teymd, gi_inymd"
        SQL = SQL & " FROM " & spTbl
        SQL = SQL & " WHERE gi_week = '" & SqlEscape(clR.Week) & "' "
        SQL = SQL & " AND gi_saup = '" & SqlEscape(clR.Saup) & "' "
        SQL = SQL & " AND gi_weibgu = '" & SqlEscape(clR.Weibgu) & "' "
        SQL = SQL & " AND gi_yuhyung = '" & SqlEscape(clR.Yuhyung) & "' "
        ' Sorting by gi_dup after gi_chart keeps the rows of one chart together.
        SQL = SQL & " ORDER BY gi_chart ASC, gi_dup ASC "

        Dim dt As DataTable = My_SELECT(DbConnection, SQL, spSaup)

        If (dt.Rows.Count > 0) Then

            With Me.spr환자리스트.Sheets(0)

                Dim i = -1

                .RowCount = dt.Rows.Count

                For Each dr As DataRow In dt.Rows
                    Dim gR = New giRecord

                    With gR
                        .Chart = Trim(dr("gi_chart") & "")
                        .Yuhyung = Trim(dr("gi_yuhyung") & "")
                        .Suname = Trim(dr("gi_suname") & "")

                        ' Inpatients get their stay period; outpatients use the visit date as both
                        ' start and end, so their period is a single day.
                        If (clR.Weibgu = "1") Then            '입원인 경우
                            .chymd = Trim(dr("gi_chymd") & "")
                            .teymd = Trim(dr("gi_teymd") & "")
                        Else
                            .chymd = Trim(dr("gi_inymd") & "")
                            .teymd = .chymd
                        End If

                    End With

                    i = i + 1

                    ' Column C holds the check box value and, in its Tag, the giRecord;
                    ' btn추가_Click reads both.
                    With .Cells(i, .Columns("C").Index)
                        .Tag = gR
                    End With

                    .Cells(i, .Columns("차트번호").Index).Value = gR.Chart
                    .Cells(i, .Columns("유형").Index).Value = CodeMyungSeek("유형", gR.Yuhyung, False, "", False)
                    .Cells(i, .Columns("수진자명").Index).Value = gR.Suname
                    .Cells(i, .Columns("시작일자").Index).Value = vbFormat(gR.chymd, "0000-00-00")
                    .Cells(i, .Columns("종료일자").Index).Value = vbFormat(gR.teymd, "0000-00-00")

                Next
            End With
        End If

        dt.Dispose()
    End Sub

    Private Sub spr환자리스트_CellClick(sender As Object, e As CellClickEventArgs) Handles spr환자리스트.CellClick
        With Me.spr환자리스트.Sheets(0)
            If .RowCount = 0 Then Exit Sub

            ' Only header clicks act: a left click on C passes the header click to
            ' CheckAll_SpreadHeader, and a right click on any column opens SprSearchShow with that
            ' column's header text.
            If e.ColumnHeader Then
                Select Case e.Button

                    '마우스 좌측클릭시
                    Case MouseButtons.Left
                        If e.Column = .Columns("C").Index Then
                            CheckAll_SpreadHeader(Me.spr환자리스트, e)
                        End If

                    Case MouseButtons.Right
                        Call SprSearchShow(Me.spr환자리스트, 0, e.Column, .ColumnHeader.Cells(0, e.Column).Text)

                End Select
            End If

        End With
    End Sub

    ''' <summary>
    ''' One batch row from chasulist; Etc3 and TblName are never assigned here, so they stay
    ''' Nothing.
    ''' </summary>
    Private Structure ChasulistRecord
        Dim Ym As String '년월
        Dim Yh As String '한양구분
        Dim Chasu As String
        Dim Saup As String '사업자번호
        Dim Yuhyung As String
        Dim Weibgu As String '외입구분  1-입원, 그 외-외래
        Dim Sde As String
        Dim Gubun As String
        Dim Week As String
        Dim ChungGu As String
        Dim Symd As String
        Dim Eymd As String
        Dim Etc3 As String
        Dim TblName As String
    End Structure

    ''' <summary>
    ''' One patient row of a batch table.
    ''' </summary>
    Private Structure giRecord
        Dim Chart As String
        Dim Yuhyung As String
        Dim Suname As String
        Dim chymd As String
        Dim teymd As String
    End Structure

    Private Sub btn종료_Click(sender As Object, e As EventArgs) Handles btn종료.Click
        Me.Close()
    End Sub

    Private Sub btn추가_Click(sender As Object, e As EventArgs) Handles btn추가.Click
        With Me.spr환자리스트.Sheets(0)
            If .RowCount = 0 Then Exit Sub

            Dim List = New List(Of String)

            For i = 0 To .RowCount - 1
                ' Unchecked rows are skipped.
                If .Cells(i, .Columns("C").Index).Value = False Then Continue For

                Dim gR As giRecord = CType(.Cells(i, .Columns("C").Index).Tag, giRecord)

                Dim sp As String = gR.Chart & "|" & gR.chymd & "|" & gR.teymd

                ' Identical chart and period pairs are kept once, e.g. two checked rows of the
                ' same chart with the same dates add one entry, but different dates add two.
                If List.Contains(sp) Then Continue For

                List.Add(sp)
            Next

            ' With nothing checked, a message is shown and the form stays open with ListChart
            ' unchanged.
            If List.Count = 0 Then
                Msg("선택된 환자가 없습니다.", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If


            ListChart = List

            Me.Close()
        End With
    End Sub
End Class
