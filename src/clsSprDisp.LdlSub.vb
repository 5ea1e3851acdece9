' Lays out a three-page portrait print form for an emrLtcDrgListRecord on one Spread sheet. The
' sheet is first sized and stripped of grid lines and margins. ldlFormDisplayPage1, 2 and 3 then
' fill it in that order with the same record while layout is suspended.
Option Strict Off
Option Explicit On

Imports pelnodexModels.LtcSelfDefineFieldData
Imports pelnodexModels.LtcTemplateData
Imports pelnodexModels.Messages
Imports pelnodexModels.Models
Imports pelnodexModels.Patients
Imports pelnodexModels.Utilities
Imports pelnodexModels.ViewmedicationVitalSigns.consumable
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Partial Public Class clsSprDisp
	

#Region "ујёжЮб"

	''' <summary>
    ''' ltcdfltcLTCConfigureStandard
    ''' </summary>
    ''' <param name="sprObj">FarPoint.Win.Spread.FpSpread</param>
    ''' <param name="oldlR">emrLtcDrgListRecord</param>
    ''' <remarks></remarks>
    Private Sub ldlFormDisplay_sub(ByVal sprObj As FarPoint.Win.Spread.FpSpread,
                                   ByVal oldlR As emrLtcDrgListRecord)

		With sprObj.ActiveSheet
			' Rows 0 to 172 must cover all three pages, and the cell written at row 172 is the
			' last index this count of 173 allows.
			.RowCount = 173

			.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
			.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)

			.PrintInfo.Margin.Left = 0
			.PrintInfo.Margin.Right = 0
			.PrintInfo.Margin.Top = 0
			.PrintInfo.Margin.Bottom = 0
			.PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Portrait

			'trick for preview display
			.Cells(172, 49).Value = " "

            ' Layout stays suspended across all three page calls so the sheet is not relaid out
            ' after each one.
            sprObj.SuspendLayout()

            ldlFormDisplayPage1(sprObj, oldlR)

            ldlFormDisplayPage2(sprObj, oldlR)

            ldlFormDisplayPage3(sprObj, oldlR)

            'form structure might change during process.

            If sprObj IsNot Nothing AndAlso _
               Not sprObj.IsDisposed Then
                ' This is skipped when the spread was disposed during the page calls, so
                ' ResumeLayout only runs on a live control.
                sprObj.ResumeLayout()
            End If
        End With

	End Sub

#End Region

End Class
