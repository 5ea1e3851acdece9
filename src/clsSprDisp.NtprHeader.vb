' Draws the printable header of a clinical observation form onto a Spread sheet. The sheet gets
' four frozen rows, no gridlines, equal margins and portrait orientation. A bold underlined title
' sits in the top rows, and row 3 holds label and value pairs for the patient's chart number,
' name, sex and age, room, and the print date. Layout is suspended while the cells are placed and
' resumed at the end.
Option Strict Off
Option Explicit On
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports pelnodexModCommon.modCommon
Imports pelnodexCalculateStructure.modCalculateStructure
Imports pelnodexModComSpread.modComSpread
Imports pelnodexVarSetup.modVarSetup
Imports pelnodexChPrint.modChPrint
Imports pelnodexModels

Partial Public Class clsSprDisp


    Private Sub ntprFormHeaderDisplay(ByVal sprObj As FpSpread)
        '--------------------------------------------------------------------------------
        ' 화면의 header 부분을 출력 또는 Preview 했을 경우 나타나는 양식
        ' sprObj 객체의 스프레드에 양식을 그리는 과정을 수행
        '--------------------------------------------------------------------------------
        sprObj.SuspendLayout()

        ' Every span below is placed on this active sheet, so the row count set here must cover
        ' row 3, the highest row used.
        With sprObj.ActiveSheet
            .RowCount = 4
            ' Freezing all four rows keeps the header fixed in view while the sheet scrolls.
            .FrozenRowCount = 4
            ' Without gridlines, only the span contents show on screen and in print.
            .HorizontalGridLine = New GridLine(GridLineType.None)
            .VerticalGridLine = New GridLine(GridLineType.None)
            .PrintInfo.Margin.Left = 10
            .PrintInfo.Margin.Right = 10
            .PrintInfo.Margin.Top = 10
            .PrintInfo.Margin.Bottom = 10
            .PrintInfo.Orientation = PrintOrientation.Portrait

            ' The title occupies the two top rows, and row 2 stays empty as a gap above the
            ' patient line.
            Call AddSpanSet(sprObj.ActiveSheet, 0, 0, 2, 50, "임상관찰기록지", New Font("돋움", 16, FontStyle.Underline Or FontStyle.Bold), CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

            ' Each field on row 3 is a centered label span followed by a value span taken from
            ' PatientRecord.
            Call AddSpanSet(sprObj.ActiveSheet, 3, 1, 1, 3, "차트번호 :", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 3, 4, 1, 5, PatientRecord.Chart, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            Call AddSpanSet(sprObj.ActiveSheet, 3, 10, 1, 3, "수진자명 :", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 3, 13, 1, 6, PatientRecord.CSuname, Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            Call AddSpanSet(sprObj.ActiveSheet, 3, 20, 1, 4, "성별/나이 :", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' Sex and age are separate spans joined by a one-column "/" span, so each value is
            ' centered on its own.
            Call AddSpanSet(sprObj.ActiveSheet, 3, 24, 1, 2, PatientRecord.Sex, Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 3, 26, 1, 1, "/", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 3, 27, 1, 2, PatientRecord.Age, Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)

            Call AddSpanSet(sprObj.ActiveSheet, 3, 31, 1, 2, "병실 :", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Call AddSpanSet(sprObj.ActiveSheet, 3, 33, 1, 4, CStr(vbFormat(PatientRecord.bsCode, "000/0000/00")), Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)

            Call AddSpanSet(sprObj.ActiveSheet, 3, 40, 1, 3, "출력일자", Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            ' The date comes from the local clock when the header is drawn, not from the patient
            ' record.
            Call AddSpanSet(sprObj.ActiveSheet, 3, 43, 1, 6, Format(Date.Now, "yyyy년 MM월 dd일"), Nothing, CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
        End With

        ' Layout resumes only if the control still exists and has not been disposed.
        If sprObj IsNot Nothing AndAlso Not sprObj.IsDisposed Then sprObj.ResumeLayout()
    End Sub

End Class
