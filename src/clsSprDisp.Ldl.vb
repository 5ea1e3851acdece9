' Displays the ltcdrglist entry chosen by Auto and Index on the active sheet of a spread control.
' A version of "090" or higher, or a positive Index, swaps in a sheet view built by the DRG
' library through reflection; otherwise the row is read here and passed to ldlFormDisplay_sub.
' Both paths return False when nothing is found.
Option Strict Off
Option Explicit On
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports pelnodexModCommon.modCommon
Partial Public Class clsSprDisp

    Function ldlFormDisplay(sprObj As FarPoint.Win.Spread.FpSpread, ldlVersion As String, Auto As Integer, Index As Integer) As Boolean
        ' This is a string comparison, so "091" takes the sheet-view path, while "089" with Index
        ' 0 reads the table.
        If ldlVersion >= "090" Or Index > 0 Then
            Dim myView As FarPoint.Win.Spread.SheetView
            myView = pelnodexModCommon.modCommon.DllReflection("pelnodexDRG.dll", "clsDRG").GetSheetView_LtcDRG(Auto, Index)
            If myView Is Nothing Then
                ldlFormDisplay = False
                Exit Function
            End If
            ' The new view keeps the old sheet's name and tag, so code that finds the sheet by
            ' them still works.
            myView.SheetName = sprObj.ActiveSheet.SheetName
            myView.Tag = sprObj.ActiveSheet.Tag
            Dim sprIdx As Integer
            sprIdx = sprObj.ActiveSheetIndex
            sprObj.Sheets(sprIdx) = myView
            ' Setting the index again keeps the replaced sheet active.
            sprObj.ActiveSheetIndex = sprIdx
        Else
            Dim recLtcDrGList As emrLtcDrgListRecord = Nothing
            If ldlListRead(Auto, Index, recLtcDrGList) = False Then
                ldlFormDisplay = False
                Exit Function
            End If
            ldlFormDisplay_sub(sprObj, recLtcDrGList)
        End If
        ldlFormDisplay = True
    End Function
    Private Function ldlListRead(Auto As Integer, Index As Integer, ByRef oldlR As emrLtcDrgListRecord) As Boolean
        Dim SQL As String
        SQL = " SELECT *, " & Decryptsql("ldl_jumin", "ldljumin") & " FROM ltcdrglist "
        SQL = SQL & vbLf & " WHERE ldl_auto = " & Auto & " "
        SQL = SQL & vbLf & " AND ldl_index = '" & Index & "' "
        ' Rows flagged ldl_dc '1' are skipped, and when several rows match, only the first is
        ' used.
        SQL = SQL & vbLf & " AND ldl_dc <> '1' "
        Dim rs As DataTable
        rs = My_SELECT(pelnodexModCommon.modCommon.DbConnection, SQL, WSREC.DBDir)
        If rs.Rows.Count = 0 Then
            rs.Dispose()
            rs = Nothing
            ldlListRead = False
            Exit Function
        End If
        oldlR = ldlReadFromRs(rs.Rows(0))
        rs.Dispose()
        rs = Nothing
        ldlListRead = True
    End Function

End Class
