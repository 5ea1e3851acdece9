' Fills a borderless, header-less spread sheet with a patient's details and the clinic's details,
' then prints the sheet or writes it to a PDF. Print calls DataLoad first. DataLoad reads the
' patient's name, sex and birthday by chart number and writes every value into the cell whose tag
' matches a field name, through SetValue.
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports pelnodexModels

Partial Public Class 진료기록사본증명서

    Sub New()

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        With spr.Sheets(0)
            .HorizontalGridLine = New GridLine(GridLineType.None)
            .VerticalGridLine = New GridLine(GridLineType.None)
            .RowHeader.Visible = False
            .ColumnHeader.Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Finds the tagged cell anywhere on the sheet and returns its row index. If no cell carries
    ''' the tag, it returns -1 and nothing is written.
    ''' </summary>
    Private Function SetValue(ByVal CellTag As String, ByVal Value As Object) As Integer
        Dim cell As Cell = Me.spr.Sheets(0).GetCellFromTag(Nothing, CellTag)

        If cell IsNot Nothing Then
            cell.Value = Value
            Return cell.Row.Index
        End If

        Return -1
    End Function

    Friend Sub Print(ByVal Chart As String, ByVal Num As String, ByVal Maesu As Integer, ByVal Yongdo As String, Optional ByVal PdfFileName As String = "")
        Me.DataLoad(Chart, Num, Maesu, Yongdo)
        clsSprDisp.SpreadPrint(spr, PdfFileName)
    End Sub

    Friend Sub DataLoad(ByVal Chart As String, ByVal Num As String, ByVal Maesu As Integer, ByVal Yongdo As String)
        Dim sSuName As String = Nothing
        Dim sSex As String = Nothing
        Dim sBirthDay As String = Nothing

        Dim SQL As String = " SELECT wj_suname, wj_sex, wj_birthday FROM wj "
        ' Appending "" turns a Nothing chart into an empty string before it is escaped.
        SQL += " WHERE wj_chart = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Chart & "") & "' "
        Dim dt As DataTable = My_SELECT(DbConnection, SQL, WSREC.DBDir)

        ' With no matching patient, the name, sex and birthday stay Nothing, and those cells
        ' receive Nothing.
        If dt.Rows.Count > 0 Then
            With dt.Rows(0)
                sSuName = Trim(.Item("wj_suname") & "")
                sSex = Trim(.Item("wj_sex") & "")
                sBirthDay = Trim(.Item("wj_birthday") & "")
            End With
        End If
        dt.Dispose()

        ' Splits the number after its sixth character, so "202401123" becomes "202401-123".
        SetValue("연번호", Strings.Left(Num, 6) & "-" & Mid(Num, 7))
        SetValue("차트번호", Chart)
        SetValue("수진자명", sSuName)
        SetValue("성별", sSex)
        SetValue("생년월일", vbFormat(sBirthDay, "0000-00-00"))
        SetValue("년월일", Format(Now, "yyyy년 MM월 dd일"))
        SetValue("총매수", Maesu & "매")
        SetValue("발급용도", Yongdo)
        ' The address and the hospital name both come from entry 1 of WorkKwaSuRecords.
        SetValue("주소", WorkKwaSuRecords(1).Address)
        SetValue("병원명", WorkKwaSuRecords(1).SangHo)
    End Sub
End Class
