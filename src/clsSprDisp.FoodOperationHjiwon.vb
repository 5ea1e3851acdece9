' Renders clinical records into FarPoint Spread sheets. FoodMMngFormDisplay_sub appends one row
' per diet-management record to the active sheet, laying out a date span, four checkbox-and-text
' groups, a night-meal group and borders. OperationSubDisplay loads an operation detail and its
' parent operation, lets SprPrintController build sheets, and puts each one into a sheet slot
' created by the caller's delegate. hjiwonFormDisplay unions month-named order tables over a date
' range, groups the sorted rows by date and hands each group to jiwonFormDisplay_sub, creating and
' printing a spread when none is passed.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports System.Drawing.Printing
Imports FarPoint.Win.Spread.Model
Imports System.Windows.Forms
Imports pelnodexControls.clsCera
Imports pelnodexChPrint.SPrint.Controller
Imports DevExpress.Utils.CommonDialogs.Internal
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon.modJwModels
Imports pelnodexModCommon.modSangModels
Imports pelnodexModComSpread
Imports garviLin.frmEMRViewer
Imports pelnodexModCommon.modPublic
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json

Partial Public Class clsSprDisp

    Private Sub FoodMMngFormDisplay_sub(ByVal sprObj As FarPoint.Win.Spread.FpSpread, ByVal oefmR() As EMRFoodManagementRecord)
        'EMR식사요법 시트에 표시한다.
        Dim loopFrom As Integer
        Dim TargetRow As Integer
        Dim COL1 As Integer
        ' Holds the date of the previous record, so the six-column date span is written only on
        ' the first row of each date; records are expected to arrive grouped by Ymd.
        Dim strYmd As String = ""

        sprObj.SuspendLayout()
        Dim SheetV = sprObj.ActiveSheet

        ' Records start at index 1 and index 0 is never displayed, so an array holding only
        ' element 0 shows nothing.
        If UBound(oefmR) > 0 Then
            For loopFrom = 1 To UBound(oefmR)
                With SheetV

                    '스프레드에 표시할 행을 추가한다.
                    .RowCount += 1

                    '표시할 행번호
                    TargetRow = .RowCount - 1            'Index 때문에 -1

                    '날짜스팬
                    If strYmd <> oefmR(loopFrom).Ymd Then
                        AddSpanSet(sprObj.ActiveSheet, TargetRow, 1, 1, 6, vbFormat(oefmR(loopFrom).Ymd, "0000년 00월 00일"), Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

                        strYmd = oefmR(loopFrom).Ymd
                    End If

                    '조식 중식 석식 Memo
                    For C As Integer = 1 To 4
                        ' Groups are six columns wide: C = 1 to 4 gives checkbox columns 7, 13, 19
                        ' and 25, each followed by a five-column name span (8 to 12 up to 26 to
                        ' 30), so eblR must hold elements 1 through 4.
                        COL1 = (C * 6) + 1

                        CheckBoxSet(sprObj.ActiveSheet, TargetRow, COL1, 1, 1, "", Nothing, IIf(oefmR(loopFrom).eblR(C).Chk = "1", True, False), CellHorizontalAlignment.Center, CellVerticalAlignment.Center, "L")
                        AddSpanSet(sprObj.ActiveSheet, TargetRow, COL1 + 1, 1, 5, oefmR(loopFrom).eblR(C).bName, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
                    Next C

                    '야식 Memo
                    CheckBoxSet(sprObj.ActiveSheet, TargetRow, 31, 1, 1, "", Nothing, IIf(oefmR(loopFrom).yCheck = "1", True, False), CellHorizontalAlignment.Center, CellVerticalAlignment.Center, "L")
                    ' The night-meal memo spans columns 32 to 44 and the user name 45 to 48,
                    ' making the row 48 columns wide to match the border range.
                    AddSpanSet(sprObj.ActiveSheet, TargetRow, 32, 1, 13, oefmR(loopFrom).yMemo, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
                    AddSpanSet(sprObj.ActiveSheet, TargetRow, 45, 1, 4, oefmR(loopFrom).yUser, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

                    '셀 경계선 설정 ---------------------
                    BorderSet(sprObj.ActiveSheet, TargetRow, 1, TargetRow, 48, Nothing, True, False, True, False)

                    ' Pairs of columns at each group boundary: the last column of one group and
                    ' the first of the next (6 and 7 for date and breakfast, up to 44 and 45 for
                    ' memo and user), so each group gets its own separating border.
                    Dim arr() As Integer = {6, 7, 12, 13, 18, 19, 24, 25, 30, 31, 44, 45}
                    For Each COL1 In arr
                        BorderSet(sprObj.ActiveSheet, TargetRow, COL1, TargetRow, COL1, Nothing, False, False, True, False)
                    Next

                    BorderSet(sprObj.ActiveSheet, TargetRow, 1, TargetRow, 48, Nothing, False, False, False, True)
                End With
            Next
        End If

        SheetV = Nothing

        If Not sprObj Is Nothing Then
            ' Resumes the layout suspended at the start, unless the control has been disposed in
            ' the meantime.
            If sprObj.IsDisposed = False Then sprObj.ResumeLayout()
        End If
    End Sub

    ''' <summary>
    ''' Returns False when either record is missing or no sheet is produced; otherwise True, even if
    ''' the delegate adds no sheet.
    ''' </summary>
    Friend Function OperationSubDisplay(ByVal sprObj As FarPoint.Win.Spread.FpSpread, elR As modEMRStructure.emrListRecord, ByVal osAuto As Integer, ByVal delgSheetAdd As DelgSheetAdd) As Boolean
        '해당수술의 세부정보
        Dim osR = OperationSubData.GetModel("*", $"AND os_auto = {osAuto}")
        ' An auto of 0 is how GetModel reports that no row matched.
        If osR.auto = 0 Then Return False

        Dim opR = OperationData.GetModel("*", $"AND op_auto = {osR.opauto}")
        If opR.auto = 0 Then Return False

        With New SprPrintController(eSprPrint.수술기록OP)

            .AddValues.수술기록OPRecord(opR, osR)

            Dim sheets = .GetSheets
            If sheets.Length = 0 Then Return False

            '스프레드 Sheet 단위로 표시한다. 
            For Each lSheet In sheets
                ' The delegate is expected to append a sheet and make it active; that active index
                ' is the slot overwritten, and its name is copied so the generated sheet keeps the
                ' caller's naming.
                If delgSheetAdd.Invoke(sprObj, elR) Then
                    Dim LastSheetIndex As Integer = sprObj.ActiveSheetIndex
                    lSheet.SheetName = sprObj.Sheets(LastSheetIndex).SheetName

                    '스프레드 컨트롤에 표시
                    sprObj.Sheets(LastSheetIndex) = lSheet

                    'Active 위치
                    sprObj.ActiveSheetIndex = LastSheetIndex
                End If

                ' Seq advances once per generated sheet, whether or not the delegate added one.
                elR.Seq += 1
            Next

            Return True
        End With

    End Function

    ''' <summary>
    ''' Symd and Eymd are yyyyMMdd digit strings. Returns False when no monthly table exists, no row
    ''' matches, or the control is missing or disposed during display.
    ''' </summary>
    Public Function hjiwonFormDisplay(ByVal sprObj As FarPoint.Win.Spread.FpSpread, ByVal gdGubun As String, ByVal Symd As String, ByVal Eymd As String, Optional ByVal Weibgu As String = "", Optional ByVal Yuhyung As String = "", Optional ByVal Jinchal As String = "") As Boolean
        Dim stDate As Date
        Dim enDate As Date
        Dim i As Integer

        ' Val then Format lays the digits out as yyyy-MM-dd so the implicit conversion to Date can
        ' parse them.
        stDate = Format(Val(Symd), "0000-00-00")
        enDate = Format(Val(Eymd), "0000-00-00")

        ' Every value placed inside SQL quotes goes through EscapeString; appending "" turns
        ' Nothing into an empty string first.
        Dim safeGubun As String = MySqlHelper.EscapeString(gdGubun & "")
        Dim safeChart As String = MySqlHelper.EscapeString(PatientRecord.Chart & "")
        Dim safeWeibgu As String = MySqlHelper.EscapeString(Weibgu & "")
        Dim safeYuhyung As String = MySqlHelper.EscapeString(Yuhyung & "")
        Dim safeJinchal As String = MySqlHelper.EscapeString(Jinchal & "")

        Dim exDate = stDate
        Dim sql As New System.Text.StringBuilder
        Do
            ' Order rows are split into one table per month named hch plus yyyyMM; months whose
            ' table does not exist are skipped.
            Dim tableName As String = "hch" & Format(exDate, "yyyyMM")
            If TableExists(WSREC.DBDir, tableName) Then
                If sql.ToString <> "" Then
                    sql.AppendLine("UNION ALL")
                End If
                sql.AppendLine("SELECT ch_auto, ch_gdauto, ch_jrauto, ch_jyauto, ch_ymd, ch_weibgu, ch_jinchal, ch_chk, ch_dc, ch_yscode, ch_myung, ch_subcode, ch_submyung, ch_ilto, ch_haesu, ch_chongto, ch_yongbup,")
                sql.AppendLine(" ch_sutakchk, ch_mcodegubun, ch_savechk, ch_etc4, ch_etc5, ch_acdate, ch_indate, ch_opdate ")
                sql.AppendLine($" FROM {tableName}")
                sql.AppendLine($" WHERE ch_gubun = '{safeGubun}' ")
                sql.AppendLine($" AND ch_chart = '{safeChart}' ")
                ' Each monthly subquery still filters on the full day range, so the first and last
                ' months are trimmed to Symd and Eymd.
                sql.AppendLine($" AND ch_ymd >= '{Format(stDate, "yyyyMMdd")}' ")
                sql.AppendLine($" AND ch_ymd <= '{Format(enDate, "yyyyMMdd")}' ")
                sql.AppendLine(" AND ch_dc <> '1' ")
                ' Weibgu and Yuhyung filter only when numerically positive, so blank or 0 means
                ' all; Jinchal filters whenever it is non-empty.
                If Val(Weibgu) > 0 Then
                    sql.AppendLine($" AND ch_weibgu = '{safeWeibgu}' ")
                End If
                If Val(Yuhyung) > 0 Then
                    sql.AppendLine($" AND ch_yuhyung = '{safeYuhyung}' ")
                End If
                If Jinchal <> "" Then
                    sql.AppendLine($" AND ch_jinchal = '{safeJinchal}' ")
                End If
            End If

            ' Only year and month are compared, so AddMonths clamping a late day does not skip a
            ' month. The body runs at least once, so the start month is checked even when Eymd
            ' precedes Symd. A range from mid-month to the fifth of the second following month
            ' visits three tables.
            exDate = exDate.AddMonths(1)

        Loop While Format(exDate, "yyyyMM") <= Format(enDate, "yyyyMM")

        If sql.ToString = "" Then Return False

        ' Wraps the union so one ORDER BY sorts rows from all months by ch_ymd, which the date
        ' grouping below relies on.
        Dim SQL1 = $" SELECT * FROM ({sql.ToString}) tbl ORDER BY ch_ymd "
        Dim myTable = My_SELECT(DbConnection, SQL1, WSREC.DBDir)
        If myTable.Rows.Count = 0 Then
            myTable.Dispose() : myTable = Nothing
            Return False
        End If

        'sprObj가 null 인 경우 실행
        Dim Printsw = (sprObj Is Nothing)
        ' Without a control, SpreadMake is called and the result is printed at the end; if sprObj
        ' is still Nothing when the loop starts, the method returns False.
        If Printsw Then
            'Form 설정
            SpreadMake(sprObj)
        End If

        '스프레드 시트 헤더
        hjiwonFormHeaderDisplay(sprObj, gdGubun, Symd, Eymd)

        Dim jiws() As emrJiwonCodeListRecord = Nothing
        Dim j As Integer = 0
        For i = 0 To myTable.Rows.Count - 1
            ' Rechecked on each row because DoEvents below lets the UI run, during which the
            ' control can be closed.
            If sprObj Is Nothing OrElse sprObj.IsDisposed Then
                myTable.Dispose() : myTable = Nothing
                Return False
            End If

            Dim drOrg As DataRow = myTable.Rows(i)
            Dim drChange As DataRow = Nothing

            'Dictionary 를 필드 단위로 작성한다.
            If i < myTable.Rows.Count - 1 Then
                ' The next row is used only to detect where the current date's group ends.
                drChange = myTable.Rows(i + 1)
            End If

            j += 1
            ' jiws is 1-based: j counts the current date's records and index 0 stays unused.
            ReDim Preserve jiws(j)
            jiws(j) = New emrJiwonCodeListRecord
            With jiws(j)
                .[Date] = Trim(drOrg.Item("ch_ymd") & "")
                .WardType = Trim(drOrg.Item("ch_weibgu") & "")
                .WeibName = "입원"
                ' WardType 2 is shown as outpatient, any other value as inpatient.
                If Trim(.WardType) = "2" Then .WeibName = "외래"
                .Jinchal = Trim(drOrg.Item("ch_jinchal") & "")
                .JinchalName = jinchalNameSeek(.Jinchal, .[Date], "", "")
                '진료과
                .Kwamok = KwamokSeek(DbConnection, .Jinchal, .[Date])
                .KwamokName = KwamokNameSeek(DbConnection, .Kwamok)
                .chAuto = drOrg.Item("ch_auto")
                .jrAuto = drOrg.Item("ch_jrauto")
                .jyAuto = drOrg.Item("ch_jyauto")
                .CheckFlag = Trim(drOrg.Item("ch_chk") & "")
                .CancelFlag = Trim(drOrg.Item("ch_dc") & "")
                .ysCode = Trim(drOrg.Item("ch_yscode") & "")
                .ysMyung = Trim(drOrg.Item("ch_myung") & "")
                .subCode = Trim(drOrg.Item("ch_subcode") & "")
                .subMyung = Trim(drOrg.Item("ch_submyung") & "")
                ' An empty sub-name falls back to the main item name.
                If Trim(.subMyung) = "" Then .subMyung = .ysMyung
                .Ilto = Val(Trim(drOrg.Item("ch_ilto") & ""))
                .Haesu = Val(Trim(drOrg.Item("ch_haesu") & ""))
                .Chongto = Val(Trim(drOrg.Item("ch_chongto") & ""))
                .Yongbup = Trim(drOrg.Item("ch_yongbup") & "")
                .yongbupName = brNameSeek(gdGubun, .Yongbup)
                .Sutak = Trim(drOrg.Item("ch_sutakchk") & "")
                .Values = ""                                '2011.05.09일 브라질요청 추가
                .abNormal = "0"
                .mCodeGubun = Trim(drOrg.Item("ch_mcodegubun") & "")
                .saveChk = Trim(drOrg.Item("ch_savechk") & "")
                ' saveChk is normalised so it is always "1" or "0".
                If Trim(.saveChk) <> "1" Then
                    .saveChk = "0"
                End If
                Dim selgu = Trim(gdGubun)
                ' For gdGubun 03 with the check flag set, start and end come from ch_etc4 and
                ' ch_etc5 with 01 appended, falling back to ch_acdate then ch_indate for the start
                ' and ch_opdate for the end.
                If selgu = "03" Then
                    If Trim(.CheckFlag) = "1" Then
                        .acDate = Trim(drOrg.Item("ch_etc4") & "")
                        If Trim(.acDate) <> "" Then .acDate &= "01"
                        .opDate = Trim(drOrg.Item("ch_etc5") & "")
                        If Trim(.opDate) <> "" Then .opDate &= "01"
                        If Trim(.acDate) = "" Then
                            .acDate = Trim(drOrg.Item("ch_acdate") & "")
                        End If
                        If Trim(.acDate) = "" Then
                            .acDate = Trim(drOrg.Item("ch_indate") & "")
                        End If
                        If Trim(.opDate) = "" Then
                            .opDate = Trim(drOrg.Item("ch_opdate") & "")
                        End If
                        '마취시간
                        If (IsDate(vbFormat(.acDate, "0000-00-00 00:00:00")) = True) And (IsDate(vbFormat(.opDate, "0000-00-00 00:00:00")) = True) Then
                            ' opTerm is the difference in minutes; opMin takes whole hours and
                            ' opSec the remaining minutes, so 135 minutes gives 2 and 15. If
                            ' either value does not form a valid date, these three fields stay
                            ' unset.
                            .opTerm = DateDiff("n", vbFormat(.acDate, "0000-00-00 00:00:00"), vbFormat(.opDate, "0000-00-00 00:00:00"))
                            .opMin = .opTerm \ 60
                            .opSec = .opTerm Mod 60
                        End If
                    End If
                End If
            End With

            Dim lastRecord As Boolean = False

            ' A record closes its group when it is the last row or the next row has another date:
            ' dates A, A, B flush two records after row 2 and one after row 3.
            If drChange Is Nothing Then
                lastRecord = True
            ElseIf jiws(j).[Date] <> Trim(drChange.Item("ch_ymd") & "") Then
                lastRecord = True
            End If

            If lastRecord Then
                lblProgress_Read(Format(Val(jiws(j).[Date]), "(0000년 00월 00일)"))

                jiwonFormDisplay_sub(sprObj, gdGubun, jiws, False)

                ' Resetting j and jiws starts the next date's group empty.
                j = 0
                ReDim jiws(0)

                DoEvents(10)
            End If
        Next
        myTable.Dispose()
        myTable = Nothing

        ' Printing happens only for a spread this method set up itself.
        If Printsw Then
            'Print
            SpreadPrint(sprObj, "")
        End If

        Return True
    End Function

End Class
