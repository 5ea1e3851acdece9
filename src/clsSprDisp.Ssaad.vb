' Loads one checked ssaad row for the given auto key, copies its columns into an emrSsaadRecord
' and passes that record to ssaadFormDisplay_sub to fill a spread sheet. When no sheet is passed
' in, one is built with SpreadMake before filling and sent to SpreadPrint afterwards. If no row
' matches, the function returns False before any sheet is made.
Imports pelnodexModCommon.modCommon
Imports pelnodexModels.modCommon
Imports pelnodexModComSpread.modComSpread
Imports pelnodexVarSetup.modVariable
Imports FarPoint.Win.Spread
Imports System.Windows.Forms
Imports pelnodexCalculateStructure

Imports FarPoint.Win.Spread.CellType
Imports ConvenientLib

Partial Class clsSprDisp
    Public Function ssaadFormDisplay(ByVal sprObj As FpSpread, ByVal Auto As Integer) As Boolean
        Dim qry As String = ""

        qry = " SELECT * FROM ssaad "
        qry += vbLf + " WHERE aad_auto = " & Auto & " "
        ' Only rows flagged aad_check = '1' are read; unflagged rows for the same key count as no
        ' data.
        qry += vbLf + " AND aad_check = '1' "
        Dim dt As DataTable
        dt = My_SELECT(DbConnection, qry, WSREC.DBDir)
        ' On an empty result the function returns before SpreadMake, so no sheet is created or
        ' printed.
        If dt.Rows.Count = 0 Then
            dt.Dispose() : dt = Nothing
            Return False
        End If

        ' This flag decides both whether a sheet is built here and whether it is printed at the
        ' end.
        Dim bNewSpread As Boolean = sprObj Is Nothing
        If bNewSpread Then SpreadMake(sprObj)

        ' If several rows match, only the first one is used.
        Dim dr As DataRow = dt.Rows(0)
        Dim rec As emrSsaadRecord
            rec = New emrSsaadRecord
            ' The arrays run from index 0, but only slots 1 to 6 and 1 to 2 are filled; slot 0
            ' stays empty.
            ReDim rec.Skcode(6), rec.Skmyung(6), rec.Sucode(2), rec.Sumyung(2)

            ' Appending "" turns a DBNull column into an empty string before Trim, so null columns
            ' become "".
            rec.Juso = Trim(dr("aad_juso") & "")
            rec.Yuhyung = Trim(dr("aad_yuhyung") & "")
            rec.IbYmd = Trim(dr("aad_ibymd") & "")
            rec.Jaeib = Trim(dr("aad_jaeib") & "")
            rec.Teymd = Trim(dr("aad_teymd") & "")
            rec.Ilsu = Trim(dr("aad_ilsu") & "")
            rec.Junymd1 = Trim(dr("aad_junymd1") & "")
            rec.Junjin1 = Trim(dr("aad_junjin1") & "")
            rec.Junymd2 = Trim(dr("aad_junymd2") & "")
            rec.Junjin2 = Trim(dr("aad_junjin2") & "")
            rec.Boname = Trim(dr("aad_boname") & "")
            rec.Bojuso = Trim(dr("aad_bojuso") & "")
            rec.Botel = Trim(dr("aad_botel") & "")


        rec.Skcode(1) = Trim(dr("aad_skcode1") & "")
        rec.Skcode(2) = Trim(dr("aad_skcode2") & "")
        rec.Skcode(3) = Trim(dr("aad_skcode3") & "")
        rec.Skcode(4) = Trim(dr("aad_skcode4") & "")
        ' Slots 5 and 6 come from aad_etc1 and aad_etc2, not from numbered skcode columns.
        rec.Skcode(5) = Trim(dr("aad_etc1") & "")
        rec.Skcode(6) = Trim(dr("aad_etc2") & "")

        rec.Sucode(1) = Trim(dr("aad_sucode1") & "")
        rec.Sucode(2) = Trim(dr("aad_sucode2") & "")

        rec.Skmyung(1) = Trim(dr("aad_skmyung1") & "")
        rec.Skmyung(2) = Trim(dr("aad_skmyung2") & "")
        rec.Skmyung(3) = Trim(dr("aad_skmyung3") & "")
        rec.Skmyung(4) = Trim(dr("aad_skmyung4") & "")
        ' Slots 5 and 6 likewise come from aad_etc3 and aad_etc4.
        rec.Skmyung(5) = Trim(dr("aad_etc3") & "")
        rec.Skmyung(6) = Trim(dr("aad_etc4") & "")

        rec.Sumyung(1) = Trim(dr("aad_sumyung1") & "")
        rec.Sumyung(2) = Trim(dr("aad_sumyung2") & "")

        rec.Recov = Trim(dr("aad_recov") & "")
        rec.Impro = Trim(dr("aad_impro") & "")
        rec.Notimpro = Trim(dr("aad_notimpro") & "")
        rec.Nottrea = Trim(dr("aad_nottrea") & "")
        rec.Disagain = Trim(dr("aad_disagain") & "")
        rec.Dismori = Trim(dr("aad_dismori") & "")
        rec.Infehos = Trim(dr("aad_infehos") & "")
        rec.Post = Trim(dr("aad_post") & "")
        rec.Infeadmi = Trim(dr("aad_infeadmi") & "")
        rec.Under48 = Trim(dr("aad_under48") & "")
        rec.Over48 = Trim(dr("aad_over48") & "")
        rec.Neon = Trim(dr("aad_neon") & "")
        rec.Mater = Trim(dr("aad_mater") & "")
        rec.Within = Trim(dr("aad_within") & "")
        rec.Anest = Trim(dr("aad_anest") & "")
        rec.Autopsy = Trim(dr("aad_autopsy") & "")
        rec.After = Trim(dr("aad_after") & "")
        rec.Yesno = Trim(dr("aad_yesno") & "")
        rec.Folymd = Trim(dr("aad_folymd") & "")
        rec.Recymd = Trim(dr("aad_recymd") & "")
        rec.Staff = Trim(dr("aad_staff") & "")
        rec.Rra = Trim(dr("aad_rra") & "")

        ' Every value has already been copied into rec as a string, so the table can be released
        ' before display.
        dt.Dispose() : dt = Nothing


        ssaadFormDisplay_sub(sprObj, rec)

        If bNewSpread Then SpreadPrint(sprObj, "")
        Return True
    End Function

End Class
