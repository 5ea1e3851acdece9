' Renders an issued certificate's stored header data onto a FarPoint Spread sheet and defines two
' record structures. CertificateFormDisplay finds the certificatelist row by auto number, skipping
' rows whose cl_dc is '1'. It then lays out a title band, a bordered patient line and one row per
' stored field. It either reuses the caller's spread by replacing its active sheet, or makes its
' own and prints it.
Option Strict Off
Option Explicit On
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon
Imports System.Drawing
Imports pelnodexControls
Imports pelnodexVarSetup.clsVarSetup
Imports Newtonsoft.Json
Imports ConvenientLib
Imports MySql.Data.MySqlClient
Imports pelnodexModels.EMR
Imports GrapeCity.Documents
Imports pelnodexModComSpread.modComSpread
Imports Newtonsoft.Json.Linq
Imports pelnodexRefInterface.clsRefInterface

Partial Public Class clsSprDisp
    ''' <summary>
    ''' One vital-sign entry with every value held as text, plus the signature as raw bytes.
    ''' </summary>
    Structure emrVitalRecord
        Dim Chart As String
        Dim Suname As String
        Dim Sex As String
        Dim Age As String
        Dim bsCode As String
        Dim AdmissionDate As String
        Dim Symd As String
        Dim EndDate As String
        Dim PrintDate As String
        Dim RecordDate As String
        Dim vsTime As String
        Dim Hulap1 As String
        Dim Hulap2 As String
        Dim Maekbak As String
        Dim Hohup As String
        Dim Cheon As String
        Dim Weight As String
        Dim Height As String
        Dim Bmi As String
        Dim Glucose As String
        Dim SPO2 As String
        Dim inTake As String
        Dim Urine As String
        Dim Stools As String
        Dim Fluids As String
        Dim Blood As String
        Dim Aspiration As String
        Dim Drainage As String
        Dim Vomitus As String
        Dim Nurse As String
        Dim Username As String
        Dim signFile() As Byte
        Dim OtherNotes As String
    End Structure

    Private Structure emrssGanRecord
        Dim Jumin As String
        Dim Sang As String
        Dim Kyung As String
        Dim Message As String
    End Structure

    ''' <summary>
    ''' Shows the issued certificate the list record points at: its title (the form's name), the
    ''' patient line and the fields stored with it. Returns False when the row is gone or cancelled.
    ''' </summary>
    Friend Function CertificateFormDisplay(sprObj As FpSpread, elR As emrListRecord, Share As Boolean) As Boolean
        ' The list gives each certificate one ChartInfo, the one whose Auto is the record's.
        Dim sel As New ChartSelectionState(Nothing) With {.ListRecord = elR}
        ' When ciList is Nothing or has no match, the list record's own Auto is used; otherwise
        ' the first matching ChartInfo wins.
        Dim auto As Double = If(elR.ciList IsNot Nothing AndAlso elR.ciList.Exists(AddressOf sel.MatchesAuto), elR.ciList.Find(AddressOf sel.MatchesAuto).Auto, elR.Auto)
        ' LIMIT 1 on the form-name subquery keeps duplicate certificateform rows from failing the
        ' query.
        Dim dt = ParamRows("SELECT cl.*, (SELECT cf_formname FROM " & WSREC.DBDir & ".certificateform WHERE cf_form = cl_form LIMIT 1) cf_formname" &
            " FROM " & WSREC.DBDir & ".certificatelist cl WHERE cl_auto = @Auto AND cl_dc <> '1'", New With {Key .Auto = auto})
        ' Only the first returned row is displayed.
        If dt.Rows.Count = 0 Then Return False
        Dim cr = dt.Rows(0)

        ' A Nothing spread means this call builds one and prints it at the end; a passed spread
        ' only gets its active sheet replaced and is not printed.
        Dim NewPrint As Boolean = sprObj Is Nothing
        If NewPrint Then SpreadMake(sprObj) Else ReplaceActiveSheet(sprObj)
        ' Paired with ResumeLayout after all spans are set.
        sprObj.SuspendLayout()
        Dim ftBold As New Font("돋움", 9, FontStyle.Bold)
        Dim sv As SheetView = sprObj.ActiveSheet
        sv.HorizontalGridLine = New GridLine(GridLineType.None)
        sv.VerticalGridLine = New GridLine(GridLineType.None)

        ' Rows 0 to 1 hold the title; with 원본대조필 the stamp takes columns 41 to 48.
        Dim title As String = Trim(cr!cf_formname & "")
        ' The title falls back from the certificateform name to cl_formname to the list record's
        ' Name.
        If title = "" Then title = If(Trim(cr!cl_formname) <> "", Trim(cr!cl_formname), elR.Name)
        ' Rows 0 to 4 are fixed; field rows are appended after them.
        sv.RowCount = 5
        ' Narrowing the title to 41 columns under Share keeps it clear of the stamp.
        AddSpanSet(sv, 0, 0, 2, If(Share, 41, 50), title, New Font("돋움", 16, FontStyle.Bold), CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
        If Share Then AddWonbonMark(sv, 0, 41, 1, 48, CellHorizontalAlignment.Right)

        ' Patient line: 5-wide labels at 1, 13, 25 and 37, values beside them.
        Dim patient = {"차트번호 :", PatientRecord.Chart, "수진자명 :", PatientRecord.CSuname, "성/나이 :", PatientRecord.Sex & " / " & PatientRecord.Age,
                       "생년월일 :", vbFormat(PatientRecord.birthDay, "0000년 00월 00일")}
        For i = 0 To 3
            ' Each block is 12 columns wide; for i = 2 the label spans 25 to 29 and the value
            ' spans 30 to 36, so the next label starts at 37.
            AddSpanSet(sv, 3, 1 + i * 12, 1, 5, patient(i * 2), ftBold, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(sv, 3, 6 + i * 12, 1, 7, patient(i * 2 + 1), Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
        Next
        ' Draws only the bottom edge, under row 3 from column 1 to 48.
        BorderSet(sv, 3, 1, 3, 48, New ComplexBorderSide(ComplexBorderSideStyle.Thin, Color.Black), False, False, False, True)

        ' One row per stored field after the blank row 4: label in 1 to 8, value in 9 to 48.
        Dim balhang As String = Trim(cr!cl_balhang), weibgu As String = Trim(cr!cl_weibgu)
        ' Flat label/value pairs; weibgu "1" shows 입원, "2" shows 외래 and anything else is blank,
        ' and the doctor name is looked up as of the issue date.
        Dim fields = {"증명서", Trim(cr!cl_form) & " " & title, "서식버전", Trim(cr!cl_version), "발행번호", Trim(cr!cl_num),
                      "발행일자", vbFormat(balhang, "0000년 00월 00일"), "외래/입원", If(weibgu = "1", "입원", If(weibgu = "2", "외래", "")),
                      "환자유형", YuhyungNameSeek(Trim(cr!cl_yuhyung)), "발행의사", doctorNameSeek(Trim(cr!cl_jinchal), balhang)}
        ' 14 entries give 7 pairs, so rows 5 to 11 are added and RowCount ends at 12; adding a
        ' pair adds a row.
        For i = 0 To fields.Length \ 2 - 1
            Dim r = sv.RowCount
            sv.RowCount = r + 1
            sv.Rows(r).Height = 22
            AddSpanSet(sv, r, 1, 1, 8, fields(i * 2), ftBold, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
            ' A 40-column value span reaches column 48, matching the patient-line border.
            AddSpanSet(sv, r, 9, 1, 40, fields(i * 2 + 1), Nothing, CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
        Next

        ' ResumeLayout is skipped when the spread was disposed during layout.
        If Not sprObj.IsDisposed Then sprObj.ResumeLayout()
        If NewPrint Then SpreadPrint(sprObj)
        Return True
    End Function
End Class
