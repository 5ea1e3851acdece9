' Reads the current patient's nstpr records between two dates, optionally narrowed by Yuhyung and
' Jinchal, and writes one spread row per distinct date. Every value placed into the SQL text first
' passes through EscapeSqlValue, and the rows come back ordered by date. Each row is copied into
' one reused emrNtprRecord, but only the last row of each date is passed to ntprFormDisplay_sub.
' If the caller passes no spread, SpreadMake is called first and SpreadPrint is called once all
' rows are written.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports pelnodexModCommon.modCommon
Imports pelnodexModels
Partial Public Class clsSprDisp


	Public Function ntprFormDisplay(ByVal sprObj As FarPoint.Win.Spread.FpSpread, ByVal Symd As String, ByVal Eymd As String, Optional Yuhyung As String = "", Optional Jinchal As String = "") As Boolean
		Dim i As Integer
		Dim iRow As Integer
		Dim Qry As String
		Dim dt As DataTable
		Dim dr, drNext As DataRow

		Dim flagSPR As Boolean

		Dim Rec As emrNtprRecord

		iRow = 0
		Qry = " SELECT * FROM nstpr "
		' The chart number comes from the shared PatientRecord, so a patient must already be
		' selected. The date bounds are compared as text and are inclusive.
		Qry = Qry & vbLf & " WHERE ntpr_chart = '" & EscapeSqlValue(PatientRecord.Chart) & "' "
		Qry = Qry & vbLf & " AND ntpr_ymd >= '" & EscapeSqlValue(Symd) & "' "
		Qry = Qry & vbLf & " AND ntpr_ymd <= '" & EscapeSqlValue(Eymd) & "' "
		' With the default empty string no condition is added, so both optional filters are off
		' unless the caller supplies a value.
		If Yuhyung <> "" Then
			Qry = Qry & $" AND ntpr_yuhyung = '{EscapeSqlValue(Yuhyung)}' "
		End If
		If Jinchal <> "" Then
			Qry = Qry & $" AND ntpr_jinchal = '{EscapeSqlValue(Jinchal)}' "
		End If
		' Sorting by date puts rows with the same date next to each other, which the date-change
		' test in the loop relies on.
		Qry = Qry & vbLf & " ORDER BY ntpr_ymd "
		dt = My_SELECT(DbConnection, Qry, WSREC.DBDir)
		' On an empty result the method returns False before any spread is created, headed or
		' printed.
		If dt.Rows.Count = 0 Then
			dt.Dispose()
			dt = Nothing
			ntprFormDisplay = False
			Exit Function
		End If

		' A missing spread is remembered here, because the same flag later decides whether the
		' finished spread is printed.
		flagSPR = sprObj Is Nothing
		If flagSPR = True Then
			Call SpreadMake(sprObj)
		End If

		' One record object is reused for every row. The ReDim statements below reset its arrays
		' on each pass.
		Rec = New emrNtprRecord

		' The header is drawn once, before any data row.
		ntprFormHeaderDisplay(sprObj)


		For i = 0 To dt.Rows.Count - 1

			' Checked on every pass, so a spread that is disposed while the loop runs makes the
			' method return False instead of writing to a disposed control.
			If sprObj Is Nothing OrElse sprObj.IsDisposed Then
				dt.Dispose()
				dt = Nothing
				ntprFormDisplay = False
				Exit Function
			End If

			dr = dt.Rows(i)
			drNext = Nothing
			If i < dt.Rows.Count - 1 Then
				drNext = dt.Rows(i + 1)
			End If

			' ReDim without Preserve replaces each array with a fresh one, so no slot keeps a
			' value from the previous row. Index 0 is never filled. Vital-sign, glucose and
			' insulin arrays use slots 1 to 4, and the intake, output and meal arrays use slots 1
			' to 3.
			ReDim Rec.bpHigh(4)
			ReDim Rec.bpLow(4)
			ReDim Rec.Pulse(4)
			ReDim Rec.Respire(4)
			ReDim Rec.Temperature(4)
			ReDim Rec.vsTime(4)
			ReDim Rec.GlucoseTime(4)
			ReDim Rec.Glucose(4)
			ReDim Rec.InsulinTime(4)
			ReDim Rec.Insulin(4)
			ReDim Rec.nInsulin(4)

			ReDim Rec.Oral(3)
			ReDim Rec.Parenteral(3)
			ReDim Rec.TotalIntake(3)
			ReDim Rec.Urine(3)
			ReDim Rec.Stool(3)
			ReDim Rec.StoolTimes(3)
			ReDim Rec.Drainage(3)
			ReDim Rec.TotalOutput(3)
			ReDim Rec.Fluid(3)
			ReDim Rec.Mixed(3)
			ReDim Rec.Breakfirst(3)
			ReDim Rec.Lunch(3)
			ReDim Rec.Dinner(3)
			ReDim Rec.Tube(3)
			ReDim Rec.TubeFeeding(3)

			ReDim Rec.EROrder(4)
			ReDim Rec.NurseSign(3)

			' CInt has no fallback here, so a null or non-numeric ntpr_ibterm raises an exception.
			' The other fields append "" first, which turns a database null into an empty string
			' before Trim.
			Rec.ibTerm = CInt(dr.Item("ntpr_ibterm"))
			Rec.Ymd = Trim(dr.Item("ntpr_ymd") & "")
			Rec.Temperature(1) = Trim(dr.Item("ntpr_temperature1") & "")
			Rec.Temperature(2) = Trim(dr.Item("ntpr_temperature2") & "")
			Rec.Temperature(3) = Trim(dr.Item("ntpr_temperature3") & "")
			Rec.Temperature(4) = Trim(dr.Item("ntpr_temperature4") & "")
			Rec.Pulse(1) = Trim(dr.Item("ntpr_pulse1") & "")
			Rec.Pulse(2) = Trim(dr.Item("ntpr_pulse2") & "")
			Rec.Pulse(3) = Trim(dr.Item("ntpr_pulse3") & "")
			Rec.Pulse(4) = Trim(dr.Item("ntpr_pulse4") & "")
			Rec.Respire(1) = Trim(dr.Item("ntpr_respire1") & "")
			Rec.Respire(2) = Trim(dr.Item("ntpr_respire2") & "")
			Rec.Respire(3) = Trim(dr.Item("ntpr_respire3") & "")
			Rec.Respire(4) = Trim(dr.Item("ntpr_respire4") & "")
			Rec.bpLow(1) = Trim(dr.Item("ntpr_bplow1") & "")
			Rec.bpLow(2) = Trim(dr.Item("ntpr_bplow2") & "")
			Rec.bpLow(3) = Trim(dr.Item("ntpr_bplow3") & "")
			Rec.bpLow(4) = Trim(dr.Item("ntpr_bplow4") & "")
			Rec.bpHigh(1) = Trim(dr.Item("ntpr_bphigh1") & "")
			Rec.bpHigh(2) = Trim(dr.Item("ntpr_bphigh2") & "")
			Rec.bpHigh(3) = Trim(dr.Item("ntpr_bphigh3") & "")
			Rec.bpHigh(4) = Trim(dr.Item("ntpr_bphigh4") & "")
			Rec.Glucose(1) = Trim(dr.Item("ntpr_glucose1") & "")
			Rec.Glucose(2) = Trim(dr.Item("ntpr_glucose2") & "")
			Rec.Glucose(3) = Trim(dr.Item("ntpr_glucose3") & "")
			Rec.Glucose(4) = Trim(dr.Item("ntpr_glucose4") & "")
			Rec.Oral(1) = Trim(dr.Item("ntpr_oral1") & "")
			Rec.Oral(2) = Trim(dr.Item("ntpr_oral2") & "")
			Rec.Oral(3) = Trim(dr.Item("ntpr_oral3") & "")
			Rec.Parenteral(1) = Trim(dr.Item("ntpr_parenteral1") & "")
			Rec.Parenteral(2) = Trim(dr.Item("ntpr_parenteral2") & "")
			Rec.Parenteral(3) = Trim(dr.Item("ntpr_parenteral3") & "")
			Rec.TotalIntake(1) = Trim(dr.Item("ntpr_totalintake1") & "")
			Rec.TotalIntake(2) = Trim(dr.Item("ntpr_totalintake2") & "")
			Rec.TotalIntake(3) = Trim(dr.Item("ntpr_totalintake3") & "")
			Rec.Urine(1) = Trim(dr.Item("ntpr_urine1") & "")
			Rec.Urine(2) = Trim(dr.Item("ntpr_urine2") & "")
			Rec.Urine(3) = Trim(dr.Item("ntpr_urine3") & "")
			Rec.Stool(1) = Trim(dr.Item("ntpr_stool1") & "")
			Rec.Stool(2) = Trim(dr.Item("ntpr_stool2") & "")
			Rec.Stool(3) = Trim(dr.Item("ntpr_stool3") & "")
			Rec.Drainage(1) = Trim(dr.Item("ntpr_drainage1") & "")
			Rec.Drainage(2) = Trim(dr.Item("ntpr_drainage2") & "")
			Rec.Drainage(3) = Trim(dr.Item("ntpr_drainage3") & "")
			Rec.TotalOutput(1) = Trim(dr.Item("ntpr_totaloutput1") & "")
			Rec.TotalOutput(2) = Trim(dr.Item("ntpr_totaloutput2") & "")
			Rec.TotalOutput(3) = Trim(dr.Item("ntpr_totaloutput3") & "")
			Rec.Fluid(1) = Trim(dr.Item("ntpr_fluid1") & "")
			Rec.Fluid(2) = Trim(dr.Item("ntpr_fluid2") & "")
			Rec.Fluid(3) = Trim(dr.Item("ntpr_fluid3") & "")
			Rec.Mixed(1) = Trim(dr.Item("ntpr_mixed1") & "")
			Rec.Mixed(2) = Trim(dr.Item("ntpr_mixed2") & "")
			Rec.Mixed(3) = Trim(dr.Item("ntpr_mixed3") & "")
			Rec.Breakfirst(1) = Trim(dr.Item("ntpr_breakfirst1") & "")
			Rec.Breakfirst(2) = Trim(dr.Item("ntpr_breakfirst2") & "")
			Rec.Breakfirst(3) = Trim(dr.Item("ntpr_breakfirst3") & "")
			Rec.Lunch(1) = Trim(dr.Item("ntpr_lunch1") & "")
			Rec.Lunch(2) = Trim(dr.Item("ntpr_lunch2") & "")
			Rec.Lunch(3) = Trim(dr.Item("ntpr_lunch3") & "")
			Rec.Dinner(1) = Trim(dr.Item("ntpr_dinner1") & "")
			Rec.Dinner(2) = Trim(dr.Item("ntpr_dinner2") & "")
			Rec.Dinner(3) = Trim(dr.Item("ntpr_dinner3") & "")

			' If the first meal slot is empty, it takes slot 2, or slot 3 when slot 2 is also
			' empty. For example, breakfast values "", "", "X" become "X", "", "X". Lunch and
			' dinner follow the same rule.
			If Trim(Rec.Breakfirst(1)) = "" Then
				If Trim(Rec.Breakfirst(2)) = "" Then
					Rec.Breakfirst(1) = Rec.Breakfirst(3)
				Else
					Rec.Breakfirst(1) = Rec.Breakfirst(2)
				End If
			End If
			If Trim(Rec.Lunch(1)) = "" Then
				If Trim(Rec.Lunch(2)) = "" Then
					Rec.Lunch(1) = Rec.Lunch(3)
				Else
					Rec.Lunch(1) = Rec.Lunch(2)
				End If
			End If
			If Trim(Rec.Dinner(1)) = "" Then
				If Trim(Rec.Dinner(2)) = "" Then
					Rec.Dinner(1) = Rec.Dinner(3)
				Else
					Rec.Dinner(1) = Rec.Dinner(2)
				End If
			End If

			Rec.Tube(1) = Trim(dr.Item("ntpr_tube1") & "")
			Rec.Tube(2) = Trim(dr.Item("ntpr_tube2") & "")
			Rec.Tube(3) = Trim(dr.Item("ntpr_tube3") & "")
			Rec.TubeFeeding(1) = Trim(dr.Item("ntpr_tubefeeding1") & "")
			Rec.TubeFeeding(2) = Trim(dr.Item("ntpr_tubefeeding2") & "")
			Rec.TubeFeeding(3) = Trim(dr.Item("ntpr_tubefeeding3") & "")
			Rec.CPRStart = Trim(dr.Item("ntpr_cprstart") & "")
			Rec.CPREnd = Trim(dr.Item("ntpr_cprend") & "")
			Rec.Oxygen1 = Trim(dr.Item("ntpr_oxygen1") & "")
			Rec.Oxygen2 = Trim(dr.Item("ntpr_oxygen2") & "")
			Rec.Oxygen3 = Trim(dr.Item("ntpr_oxygen3") & "")
			Rec.Oxygen = Trim(dr.Item("ntpr_oxygen") & "")
			Rec.OxygenKeep = Trim(dr.Item("ntpr_oxygenkeep") & "")
			Rec.OxygenOut = Trim(dr.Item("ntpr_oxygenout") & "")
			Rec.ArtificialKeep = Trim(dr.Item("ntpr_artificialkeep") & "")
			Rec.ArtificialOut = Trim(dr.Item("ntpr_artificialout") & "")
			Rec.TIntubation = Trim(dr.Item("ntpr_tintubation") & "")
			Rec.EROrder(1) = Trim(dr.Item("ntpr_erorder1") & "")
			Rec.EROrder(2) = Trim(dr.Item("ntpr_erorder2") & "")
			Rec.EROrder(3) = Trim(dr.Item("ntpr_erorder3") & "")
			Rec.EROrder(4) = Trim(dr.Item("ntpr_erorder4") & "")

			Rec.NurseSign(1) = Trim(dr.Item("ntpr_nursesign1") & "")
			Rec.NurseSign(2) = Trim(dr.Item("ntpr_nursesign2") & "")
			Rec.NurseSign(3) = Trim(dr.Item("ntpr_nursesign3") & "")

			' Colons are removed from the time fields, so "08:30" is stored as "0830". The
			' vital-sign and insulin times below are handled the same way.
			Rec.GlucoseTime(1) = Replace(Trim(dr.Item("ntpr_glucosetime1") & ""), ":", "")
			Rec.GlucoseTime(2) = Replace(Trim(dr.Item("ntpr_glucosetime2") & ""), ":", "")
			Rec.GlucoseTime(3) = Replace(Trim(dr.Item("ntpr_glucosetime3") & ""), ":", "")
			Rec.GlucoseTime(4) = Replace(Trim(dr.Item("ntpr_glucosetime4") & ""), ":", "")
			Rec.Insulin(1) = Trim(dr.Item("ntpr_insulin1") & "")
			Rec.Insulin(2) = Trim(dr.Item("ntpr_insulin2") & "")
			Rec.Insulin(3) = Trim(dr.Item("ntpr_insulin3") & "")
			Rec.Insulin(4) = Trim(dr.Item("ntpr_insulin4") & "")

			Rec.InsulinTime(1) = Replace(Trim(dr.Item("ntpr_insulintime1") & ""), ":", "")
			Rec.InsulinTime(2) = Replace(Trim(dr.Item("ntpr_insulintime2") & ""), ":", "")
			Rec.InsulinTime(3) = Replace(Trim(dr.Item("ntpr_insulintime3") & ""), ":", "")
			Rec.InsulinTime(4) = Replace(Trim(dr.Item("ntpr_insulintime4") & ""), ":", "")
			Rec.nInsulin(1) = Trim(dr.Item("ntpr_ninsulin1") & "")
			Rec.nInsulin(2) = Trim(dr.Item("ntpr_ninsulin2") & "")
			Rec.nInsulin(3) = Trim(dr.Item("ntpr_ninsulin3") & "")
			Rec.nInsulin(4) = Trim(dr.Item("ntpr_ninsulin4") & "")

			Rec.vsTime(1) = Replace(Trim(dr.Item("ntpr_vstime1") & ""), ":", "")
			Rec.vsTime(2) = Replace(Trim(dr.Item("ntpr_vstime2") & ""), ":", "")
			Rec.vsTime(3) = Replace(Trim(dr.Item("ntpr_vstime3") & ""), ":", "")
			Rec.vsTime(4) = Replace(Trim(dr.Item("ntpr_vstime4") & ""), ":", "")
			Rec.EKGStart = Trim(dr.Item("ntpr_ekgstart") & "")
			Rec.EKGEnd = Trim(dr.Item("ntpr_ekgend") & "")
			Rec.EKGspo2 = Trim(dr.Item("ntpr_ekgspo2") & "")

			'2022-11-01 추가
			Rec.StoolTimes(1) = Trim(dr.Item("ntpr_stooltimes1") & "")
			Rec.StoolTimes(2) = Trim(dr.Item("ntpr_stooltimes2") & "")
			Rec.StoolTimes(3) = Trim(dr.Item("ntpr_stooltimes3") & "")
			'====================================

			'2024-05-16 추가
			Rec.LIntubation1 = Trim(dr.Item("ntpr_lintubation1") & "")
			Rec.CIntubation1 = Trim(dr.Item("ntpr_cintubation1") & "")
			'2024-06-22 foley 추가
			Rec.Foley1 = Trim(dr.Item("ntpr_foley1") & "")
			'==============================================================

			Dim flagNext As Boolean
			flagNext = False
			' A row is displayed only when it is the last row or the next row has a different
			' date. For rows dated A, A, B, only the second and third rows are written, to spread
			' rows 0 and 1. Earlier same-date rows are overwritten in Rec and never shown.
			If drNext Is Nothing Then
				flagNext = True
			ElseIf i >= 0 Then
				If Rec.Ymd <> Trim(drNext.Item("ntpr_ymd") & "") Then
					flagNext = True
				End If
			End If

			If flagNext = True Then
				' Val turns the date text into a number, and the format spreads its eight digits
				' over the zero placeholders. YYYYMMDD is shown as "(YYYY년 MM월 DD일)".
				lblProgress_Read(Format(Val(Rec.Ymd), "(0000년 00월 00일)"))
				ntprFormDisplay_sub(sprObj, Rec, iRow)
				' iRow advances only when a date is written, so spread rows are consecutive with
				' no gaps for skipped same-date records.
				iRow = iRow + 1
				DoEvents(10)
			End If

		Next i

		dt.Dispose()
		dt = Nothing

		' Printing happens only when this method created the spread itself. A spread supplied by
		' the caller is left for the caller to handle.
		If flagSPR = True Then
			SpreadPrint(sprObj, "")
		End If

		ntprFormDisplay = True

	End Function

	''' <summary>
	''' A Nothing value is turned into an empty string before escaping, so the result is never
	''' Nothing. MySqlHelper.EscapeString escapes quote and backslash characters so the value stays
	''' inside its quotes in the query text.
	''' </summary>
	Private Function EscapeSqlValue(ByVal value As String) As String
		Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
	End Function


End Class
