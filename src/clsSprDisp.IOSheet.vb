' Loads a patient's intake/output sheet rows for a date range from the nsiosheet table and writes
' them into a spreadsheet control one day at a time. IOSheetFormDisplay builds a filtered, ordered
' query and reads each row into a record array. Whenever the next row has a different date, it
' hands that day's batch to IOSheetFormDisplay_sub. If no control is passed in, it builds one with
' SpreadMake and afterwards sends it to SpreadPrint.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports FarPoint.Win.Spread
Imports System.Data
Imports pelnodexModCommon.modCommon
Imports pelnodexModels
Imports FarPoint.Win.Spread.CellType
Imports MySql.Data.MySqlClient

Partial Public Class clsSprDisp


    Public Function IOSheetFormDisplay(ByVal sprObj As FarPoint.Win.Spread.FpSpread,
                                       ByVal Symd As String,
                                       ByVal Eymd As String,
                                       Optional ByVal Yuhyung As String = "",
                                       Optional ByVal Jinchal As String = "") As Boolean

        Dim SQL As String
        Dim dt As DataTable
        Dim rowCNT As Integer

        SQL = " SELECT io_auto, io_ymd, io_shift, io_time, io_nurse, io_in_index, io_in_dietg, io_in_dietcc, io_in_dietcal, " &
              " io_in_water, io_in_etc, io_in_etccc, io_in_etccal, io_in_fluidname, io_in_fluidcc, io_in_fluid, io_in_totalcc, " &
              " io_in_totalcal, io_out_UrineFreq, io_out_urine, io_out_stool, io_out_vomit, io_out_etc, io_out_total, io_inuser, " &
              " io_etc1, io_etc2, io_insign " &
              " FROM nsiosheet "
        ' The chart number comes from the shared PatientRecord, not from a parameter. Appending ""
        ' turns Nothing into an empty string before escaping.
        SQL = SQL & vbLf & " WHERE io_chart = '" & MySqlHelper.EscapeString(PatientRecord.Chart & "") & "' "
        ' io_ymd is compared as text, so Symd and Eymd must use the stored format for the
        ' inclusive range to order correctly.
        SQL = SQL & vbLf & " AND io_ymd >= '" & MySqlHelper.EscapeString(Symd & "") & "' "
        SQL = SQL & vbLf & " AND io_ymd <= '" & MySqlHelper.EscapeString(Eymd & "") & "' "
        SQL = SQL & vbLf & " AND io_dc <> '1' "
        ' An empty optional filter adds no condition at all.
        If Yuhyung <> "" Then SQL = SQL & $" AND io_yuhyung = '{MySqlHelper.EscapeString(Yuhyung)}' "
        If Jinchal <> "" Then SQL = SQL & $" AND io_jinchal = '{MySqlHelper.EscapeString(Jinchal)}' "

        ' io_ymd DESC comes first in both orders, so each date's rows are contiguous; the day
        ' batching below depends on this. FIELD returns 1 for 'N' and 0 otherwise, so DESC puts
        ' 'N' shift rows first within their group.
        If BaseListR.병동.정렬기준시간 Then
            SQL = SQL & vbLf & $" ORDER BY io_ymd DESC, io_time, {If(BaseListR.병동.간호시간순서NDE, "FIELD(io_shift, 'N') DESC,", "")} io_shift, io_in_index DESC "
        Else
            SQL = SQL & vbLf & $" ORDER BY io_ymd DESC, {If(BaseListR.병동.간호시간순서NDE, "FIELD(io_shift, 'N') DESC,", "")} io_shift, io_time, io_in_index DESC "
        End If

        dt = My_SELECT(DbConnection, SQL, WSREC.DBDir) : rowCNT = dt.Rows.Count

        If rowCNT = 0 Then
            dt.Dispose() : dt = Nothing : IOSheetFormDisplay = False : Exit Function
        Else
            Dim setForm As Boolean
            ' Slot 0 is never filled, because ii is incremented before each ReDim. The first
            ' record of a day lands at arr(1).
            Dim arr(0) As emrNsIOSheetRecord
            Dim i As Integer, ii As Integer = 0

            ' setForm records whether this call created the control, which decides the print step
            ' at the end.
            setForm = (sprObj Is Nothing)

            If setForm Then SpreadMake(sprObj)
            With sprObj
                IOSheetFormHeaderDisplay(sprObj)

                For i = 0 To dt.Rows.Count - 1
                    ' This is rechecked on every row because DoEvents below can let the control be
                    ' closed mid-loop.
                    If sprObj Is Nothing OrElse sprObj.IsDisposed Then dt.Dispose() : dt = Nothing : IOSheetFormDisplay = False : Exit Function

                    Dim dr As DataRow = dt.Rows(i)
                    Dim nDR As DataRow = Nothing
                    ' Looking ahead one row shows whether the current row is the last one of its
                    ' date.
                    If i < dt.Rows.Count - 1 Then nDR = dt.Rows(i + 1)

                    ii = ii + 1
                    ReDim Preserve arr(ii)

                    arr(ii) = New emrNsIOSheetRecord

                    With arr(ii)
                        .Auto = dr("io_auto")
                        .Ymd = Trim(dr("io_ymd") & "")
                        .Shift = Trim(dr("io_shift") & "")
                        .ioTime = Trim(dr("io_time") & "")
                        .Nurse = Trim(dr("io_nurse") & "")
                        .in_index = Trim(dr("io_in_index") & "")
                        .in_DietG = dr("io_in_dietg")
                        .In_DietCC = dr("io_in_dietcc")
                        .in_DietCal = dr("io_in_dietcal")
                        .in_Water = dr("io_in_water")
                        .in_Etc = Trim(dr("io_in_etc") & "")
                        .in_EtcCc = dr("io_in_etccc")
                        .in_EtcCal = dr("io_in_etccal")
                        .in_FluidName = Trim(dr("io_in_fluidname") & "")
                        .in_FluidCc = dr("io_in_fluidcc")
                        .in_Fluid = dr("io_in_fluid")
                        .in_TotalCc = dr("io_in_totalcc")
                        .in_TotalCal = dr("io_in_totalcal")
                        .out_UrineFreq = dr("io_out_UrineFreq")
                        .out_Urine = dr("io_out_urine")
                        .out_Stool = dr("io_out_stool")
                        .out_Vomit = dr("io_out_vomit")
                        .out_Etc = dr("io_out_etc")
                        .out_Total = dr("io_out_total")
                        .inUser = Trim(dr("io_inuser") & "")
                        .Etc1 = Trim(dr("io_etc1") & "")
                        .Etc2 = Trim(dr("io_etc2") & "")
                    End With

                    Dim dayChange As Boolean = False

                    If nDR Is Nothing Then
                        dayChange = True
                    Else
                        If arr(ii).Ymd <> Trim(nDR("io_ymd") & "") Then
                            dayChange = True
                        End If
                    End If

                    If dayChange Then
                        ' The digits of the stored date fill the pattern from the right. An
                        ' eight-digit value becomes four year, two month and two day digits.
                        lblProgress_Read(Format(Val(arr(ii).Ymd), "(0000년 00월 00일)"))
                        IOSheetFormDisplay_sub(sprObj, arr)

                        ' Resets to a one-slot array, so the next day's records again start at
                        ' index 1.
                        ii = 0 : arr = New emrNsIOSheetRecord(0) {}

                        ' Yields to the UI so the progress label repaints between days.
                        DoEvents(10)
                    End If
                Next

                dt.Dispose() : dt = Nothing
            End With

            If setForm Then
                ' Printing happens only for a control created in this call.
                SpreadPrint(sprObj, "")
            End If

            ' True means rows existed and every day was handed to IOSheetFormDisplay_sub.
            IOSheetFormDisplay = True
        End If
    End Function
End Class
