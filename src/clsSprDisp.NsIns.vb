' Fills FarPoint Spread sheets with nurse-record notes and with one record from the ins table.
' nsFormDisplay_sub walks a nurse-record array from index 1 and hands each note to NsRowDisplay.
' NsRowDisplay appends the rows that note needs and places its date, time, text, nurse name and
' signature on fixed column spans of a 48-column grid. A static date shared across NsRowDisplay
' calls means notes must arrive in order, starting at Inx 1, for the date column to come out
' right. insFormDisplay loads one ins row into an emrInsRecord and passes it to
' insFormDisplay_sub, printing the result when no spread was supplied.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports DevComponents.DotNetBar.SuperTabStrip
Imports DevComponents.DotNetBar.SuperTabControl
Imports DevComponents.DotNetBar.SuperTabItem
Imports FarPoint.Win
Imports FarPoint.Win.Spread.Model
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread
Imports pelnodexChPrint.PrintSprd.printSprHelper
Imports garviLin.modEMRManagement
Imports System.Drawing.Printing
Imports garviLin.clsPatientInfo

Partial Public Class clsSprDisp

    ''' <summary>
    ''' Appends one note's rows below the sheet's existing rows, using columns 1-4 for the date, 5-7
    ''' for the time, 8-41 for the text, 42-45 for the nurse and 46-48 for the signature; Inx is the
    ''' note's 1-based position in the form.
    ''' </summary>
    Private Sub NsRowDisplay(sprObj As FpSpread, oenR As emrNurseRecord, ByVal TblName As String, Inx As Integer)
        Dim i As Integer

        Dim ibJaryo1 As List(Of String) = Nothing
        Dim ibJaryo2 As List(Of String) = Nothing
        ' RowCnt is derived from the two content fields, and the same call fills ibJaryo1 and
        ' ibJaryo2 with the text lines; each loop pass below draws line i on row i.
        Dim RowCnt As Integer = NeyongRowsCountRead(oenR.Neyong1, oenR.Neyong2, ibJaryo1, ibJaryo2, sprObj, TblName)
        ' Static, so the value survives between calls on this instance: the date is written on
        ' the first note of each form and of each new date, and following notes of the same day
        ' leave the date column blank.
        Static YmdFst As String = ""
        ' Inx = 1 marks a new form, so the remembered date is cleared and the form's first note
        ' always shows its date.
        If Inx = 1 Then YmdFst = ""
        Dim SignImg As Image = Nothing

        With sprObj.ActiveSheet
            Dim oRow As Integer = .RowCount - 1        '공백을 하나 넣어주었기 때문에....
            .RowCount += RowCnt      '필요 row를 확보한다....
            For i = 0 To RowCnt - 1
                oRow += 1
                .Rows(oRow).Height = 20
                ' Date, nurse, time and signature go only on the note's first row. The signature
                ' cell spans all RowCnt rows, so a 3-row note gets a 3x3 signature block starting
                ' at column 46.
                If i = 0 Then
                    ' Both sides are trimmed, so padding differences alone do not reprint a date.
                    If Trim(YmdFst) <> Trim(oenR.Ymd) Then
                        SetSpanCell(sprObj.ActiveSheet, oRow, 1, vbFormat(oenR.Ymd, "0000-00-00"), 1, 4, CellVerticalAlignment.Center, CellHorizontalAlignment.Center, Nothing)
                        YmdFst = Trim(oenR.Ymd)
                    End If
                    SetSpanCell(sprObj.ActiveSheet, oRow, 42, Trim(oenR.Nurse), 1, 4, CellVerticalAlignment.Center, CellHorizontalAlignment.Left, Nothing)
                    ' nsTime is read as a number and then formatted, so "930" becomes "09 : 30";
                    ' the format restores any leading zero that Val drops.
                    SetSpanCell(sprObj.ActiveSheet, oRow, 5, Format(Val(oenR.nsTime), "00 : 00"), 1, 3, CellVerticalAlignment.Top, CellHorizontalAlignment.Center, Nothing)

                    ' With no stored sign file, the signature image is looked up by user name
                    ' through DicUserSign; otherwise it is read from the note's own sign data.
                    If oenR.signFile Is Nothing Then
                        SignLoad_member(oenR.Username, "", SignImg, DicUserSign)
                    Else
                        EMRSignRead(oenR.signFile, SignImg)
                    End If
                    SetSpanCell(sprObj.ActiveSheet, oRow, 46, SignImg, RowCnt, 3, CellVerticalAlignment.Top, CellHorizontalAlignment.Center, imgCell_StretchScale)


                    ' Each note after the first gets a hairline border on its first row across
                    ' columns 5-48, which separates it from the note above. Columns 1-4 are not
                    ' included.
                    If Inx > 1 Then
                        Call BorderSet(sprObj.ActiveSheet, oRow, 5, oRow, 48, New ComplexBorderSide(ComplexBorderSideStyle.HairLine), False, True, False, False)
                    End If
                End If

                ' When the table is "nso", or the first character of GanhoGubun is 1, the text
                ' fills columns 8-41 as one span 34 wide. Otherwise the two contents sit side by
                ' side in spans 17 wide, covering columns 8-24 and 25-41.
                If TblName = "nso" Or Val(Strings.Left(WSREC.GanhoGubun, 1)) = 1 Then
                    ' The longer of the two lists becomes the only source of lines in this
                    ' one-column layout.
                    Dim ibJaryo As List(Of String) = If(ibJaryo1.Count > ibJaryo2.Count, ibJaryo1, ibJaryo2)
                    If (ibJaryo.Count > 0) Then
                        SetSpanCell(sprObj.ActiveSheet, oRow, 8, ibJaryo(i), 1, 34, CellVerticalAlignment.Center, CellHorizontalAlignment.Left, txtCell)
                    End If
                Else

                    SetSpanCell(sprObj.ActiveSheet, oRow, 8, [get](Of String)(ibJaryo1, i), 1, 17, CellVerticalAlignment.Top, CellHorizontalAlignment.Left, txtCell)

                    SetSpanCell(sprObj.ActiveSheet, oRow, 25, [get](Of String)(ibJaryo2, i), 1, 17, CellVerticalAlignment.Top, CellHorizontalAlignment.Left, txtCell)

                    ' The border on columns 8-24 draws the divider between the two content halves.
                    Call BorderSet(sprObj.ActiveSheet, oRow, 8, oRow, 24, Nothing, False, False, True, False)
                End If

                Call BorderSet(sprObj.ActiveSheet, oRow, 1, oRow, 1, Nothing, True, False, False, False)                       '날짜
                Call BorderSet(sprObj.ActiveSheet, oRow, 1, oRow, 4, Nothing, False, False, True, False)                       '날짜
                Call BorderSet(sprObj.ActiveSheet, oRow, 5, oRow, 7, Nothing, False, False, True, False)                       '시간
                Call BorderSet(sprObj.ActiveSheet, oRow, 25, oRow, 41, Nothing, False, False, True, False)
                Call BorderSet(sprObj.ActiveSheet, oRow, 42, oRow, 45, Nothing, False, False, True, False)
                Call BorderSet(sprObj.ActiveSheet, oRow, 46, oRow, 48, Nothing, False, False, True, False)

                .SetRowHeight(oRow, 20)

            Next

        End With

    End Sub

    ''' <summary>
    ''' Renders a whole nurse-record form. oenR is treated as 1-based, so element 0 is never shown,
    ''' and an array whose upper bound is 0 draws no notes.
    ''' </summary>
    Private Sub nsFormDisplay_sub(sprObj As FpSpread, oenR() As emrNurseRecord, TblName As String)
        ' Suspending layout keeps the many span and border calls from relaying out the control one
        ' by one. Layout is resumed at the end only if the control still exists.
        sprObj.SuspendLayout()
        Dim xx As Integer = 1
        With sprObj.ActiveSheet


            If UBound(oenR) > 0 Then
                For xx = 1 To UBound(oenR)
                    ' xx is passed as Inx, so the first note resets the date that NsRowDisplay
                    ' remembers.
                    NsRowDisplay(sprObj, oenR(xx), TblName, xx)
                Next

            End If

            ' After the last note, the final sheet row gets a border across the full width,
            ' columns 1-48, which closes the form.
            Dim lastRow As Integer = .RowCount - 1
            Call BorderSet(sprObj.ActiveSheet, lastRow, 1, lastRow, 48, Nothing, False, False, False, True)
        End With
        ' Writes a single space into the sheet's bottom-right cell, so the last row and column
        ' hold a non-empty value.
        sprObj.ActiveSheet.Cells(sprObj.ActiveSheet.RowCount - 1, sprObj.ActiveSheet.ColumnCount - 1).Value = " "

        If sprObj IsNot Nothing AndAlso sprObj.IsDisposed = False Then

            sprObj.ResumeLayout()
        End If
    End Sub


    '인사기록이 있는지 여부
    Public Function insFormDisplay(sprObj As FpSpread, Auto As Integer) As Boolean
        ' Returns False without touching the spread when no ins row matches Auto. Otherwise it
        ' fills and renders the record and returns True.
        Dim emrIns As New emrInsRecord
        Dim strQuery As String = " SELECT * FROM ins "
        strQuery += vbLf + " WHERE ins_auto = " & Auto & " "

        Dim dt As DataTable = My_SELECT(DbConnection, strQuery, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            dt.Dispose()
            dt = Nothing
            Return False
        End If


        ' gubun is True when the caller passed no spread. In that case a spread is built here,
        ' filled, and sent to SpreadPrint, so a record can be printed without an on-screen
        ' control.
        Dim gubun As Boolean = sprObj Is Nothing

        If gubun Then
            SpreadMake(sprObj)
        End If

        Dim Row() As DataRow = dt.Select

        With emrIns
            ' Each column is concatenated with "" before Trim, so a DBNull value becomes an empty
            ' string instead of raising an error. Only the first matching row is read.
            .ibYmd = Trim(Row(0)("ins_ibymd") & "")
            .Marry = Trim(Row(0)("ins_marry") & "")
            .Edu = Trim(Row(0)("ins_edu") & "")
            .Ibkyung = Trim(Row(0)("ins_ibkyung") & "")
            .Ibtahos = Trim(Row(0)("ins_ibtahos") & "")
            .Webufilm = Trim(Row(0)("ins_webufilm") & "")
            .Ibbang = Trim(Row(0)("ins_ibbang") & "")
            .Balymd = Trim(Row(0)("ins_balymd") & "")
            .Jujung = Trim(Row(0)("ins_jujung") & "")
            .Tuyak = Trim(Row(0)("ins_tuyak") & "")
            .Tuyakjong = Trim(Row(0)("ins_tuyakjong") & "")

            .Kwa = Trim(Row(0)("ins_kwa") & "")
            .Family = Trim(Row(0)("ins_family") & "")
            .Familykwa = Trim(Row(0)("ins_familykwa") & "")
            .Allergy = Trim(Row(0)("ins_allergy") & "")
            ' ins_etc2 feeds both AllergyMyung here and Altext below, so the two fields receive
            ' the same text.
            .AllergyMyung = Trim(Row(0)("ins_etc2") & "")

            .Besul = Trim(Row(0)("ins_besul") & "")
            .Besulbojo = Trim(Row(0)("ins_besulbojo") & "")
            .Lastbesul = Trim(Row(0)("ins_lastbesul") & "")
            .Benyo = Trim(Row(0)("ins_benyo") & "")
            .Benyofr = Trim(Row(0)("ins_benyofr") & "")

            .Sleep = Trim(Row(0)("ins_sleep") & "")
            .Sleepbojo = Trim(Row(0)("ins_sleepbojo") & "")
            .Sikdan = Trim(Row(0)("ins_sikdan") & "")
            .Sikdanymd = Trim(Row(0)("ins_sikdanymd") & "")
            .Drink = Trim(Row(0)("ins_drink") & "")
            .Drinksu = Trim(Row(0)("ins_drinksu") & "")

            .Smoke = Trim(Row(0)("ins_smoke") & "")
            .Smokesu = Trim(Row(0)("ins_smokesu") & "")
            .Hyulab = Trim(Row(0)("ins_hyulab") & "")
            .Mekbak = Trim(Row(0)("ins_mekbak") & "")
            .Hohb = Trim(Row(0)("ins_hohb") & "")

            .Cheon = Trim(Row(0)("ins_cheon") & "")
            .Height = Trim(Row(0)("ins_height") & "")
            .Weight = Trim(Row(0)("ins_weight") & "")
            .Youngyang = Trim(Row(0)("ins_youngyang") & "")
            .Usik = Trim(Row(0)("ins_usik") & "")

            .Sojang = Trim(Row(0)("ins_sojang") & "")
            .Sojangkita = Trim(Row(0)("ins_sojangkita") & "")
            .Hojang = Trim(Row(0)("ins_hojang") & "")
            .Hojangkita = Trim(Row(0)("ins_hojangkita") & "")
            .Mabi = Trim(Row(0)("ins_mabi") & "")

            .Hbumwi = Trim(Row(0)("ins_hbumwi") & "")
            .Bogigu = Trim(Row(0)("ins_bogigu") & "")
            .Bogigukita = Trim(Row(0)("ins_bogigukita") & "")
            .Yokchang = Trim(Row(0)("ins_yokchang") & "")
            .Yokchangbu = Trim(Row(0)("ins_yokchangbu") & "")
            .Yokchangc = Trim(Row(0)("ins_yokchangc") & "")

            .Anjun = Trim(Row(0)("ins_anjun") & "")
            .Anjunkita = Trim(Row(0)("ins_anjunkita") & "")

            .Etc1 = Trim(Row(0)("ins_etc1") & "")
            .Altext = Trim(Row(0)("ins_etc2") & "")
            .Mabitext = Trim(Row(0)("ins_etc3") & "")

        End With

        ' The table can be disposed before rendering because every needed value has already been
        ' copied into emrIns.
        dt.Dispose()
        insFormDisplay_sub(sprObj, emrIns)
        If gubun Then
            SpreadPrint(sprObj, "")
        End If

        Return True
    End Function

End Class
