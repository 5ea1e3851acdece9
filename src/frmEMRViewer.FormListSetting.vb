' Fills the selection spreadsheet with checkable form rows, loads three combo boxes from the kt
' table, exposes the codes chosen in three other combo boxes, switches the main buttons and
' spreads on or off together, and writes a fixed list of forms into emrformlist. SelectCheckEvent
' puts its new rows under header rows of sheet 0 that are named "S_" plus a category, so those
' rows must exist before it runs. Each form's code is kept in its check box cell's Tag, and the
' same Tag is used later to find the cell and check it.
Option Strict Off
Option Explicit On

Imports pelnodexModCommon.modCommon
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports pelnodexControls.csCombo
Imports pelnodexModels
Imports Ookii.Dialogs.Wpf
Imports Newtonsoft.Json
Imports System.Security.Cryptography

Partial Public Class frmEMRViewer
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "Select Check 코드로 설정"
    ''' <summary>
    ''' Adds every category's rows first and checks them afterwards. When CodeArr is null or empty,
    ''' the saved print setting is loaded instead.
    ''' </summary>
    Friend Sub SelectCheckEvent(ByVal CodeArr() As String)


        sprSelect.SuspendLayout()

        Dim strSQL As String
        With sprSelect.Sheets(0)
            ' nRowIndex is passed ByRef, so each call moves the caller's nRow down one row. With a
            ' header at row 5 and three rows inserted at row 6, the calls write rows 6, 7 and 8,
            ' and nRow ends at 8.
            Dim insertChange =
                    Sub(ByRef nRowIndex As Integer, ByVal Name As String, ByVal nCode As String)
                        ' Fills the next inserted row: a check box captioned Name and tagged with the
                        ' code in column 1, one copy in column 2.
                        nRowIndex += 1
                        .Cells(nRowIndex, 1).CellType = New CellType.CheckBoxCellType With {.Caption = Name}
                        .Cells(nRowIndex, 1).Tag = nCode
                        .Cells(nRowIndex, 1).Value = False
                        .Cells(nRowIndex, 2).Value = 1
                    End Sub

            Dim categoryDic As New Dictionary(Of String, String())
            ' Returns the names of the evList entries whose gubun equals the category, in list
            ' order. For these rows the name is also the tag code (see the loop below).
            Dim getEmrList = Function(ByVal gubun) As String()
                                 Dim elist = evList.FindAll(Function(x) x.gubun = gubun)
                                 Return elist.Select(Function(x) x.name).ToArray()
                             End Function

            categoryDic.Add("기본", getEmrList("기본"))
            categoryDic.Add("병동기록지", getEmrList("병동기록지"))
            categoryDic.Add("공통서식", getEmrList("공통서식"))
            categoryDic.Add("정신과기록지", getEmrList("정신과기록지"))

            Dim keys = categoryDic.Keys
            Dim nRow As Integer, itemArr As String()
            For Each key In keys
                ' The header index is read again for each category because inserting rows under
                ' one header moves every header below it.
                nRow = .Rows("S_" + key).Index

                ' A category with no entries adds no rows and leaves its header alone.
                If categoryDic(key).Count > 0 Then
                    .Rows.Add(nRow + 1, categoryDic(key).Count)
                    itemArr = categoryDic(key)

                    For Each item In itemArr
                        insertChange(nRow, item, item)
                    Next
                End If
            Next

            '환자 제증명 서식 셋팅
            Dim dt As DataTable
            If TableExists(WSREC.DBDir, "certificateform") Then
                ' The query runs only when the certificateform table exists in the WSREC.DBDir
                ' database. GROUP BY gives one row per cf_form, so each certificate form code
                ' appears once.
                strSQL = " SELECT cf_form, cf_formname FROM certificateform"
                strSQL = strSQL & " GROUP BY cf_form "
                strSQL = strSQL & " ORDER BY cf_form "

                dt = My_SELECT(DbConnection, strSQL, WSREC.DBDir)
                If dt.Rows.Count > 0 Then
                    Dim formname As String
                    Dim formcode As String
                    nRow = .Rows("S_" + "제증명").Index
                    .Rows.Add(nRow + 1, dt.Rows.Count)
                    For Each dr As DataRow In dt.Rows
                        ' Appending "" turns a DBNull value into an empty string before Trim.
                        formcode = Trim(dr("cf_form") & "")
                        formname = Trim(dr("cf_formname") & "")
                        insertChange(nRow, formname, formcode)
                    Next dr
                End If
                dt.Dispose()
            End If

            'EMR 서식
            If TableExists("emr", "mrform") Then
                ' EMR forms come from the emr database and are sorted by name. The caption is
                ' mrf_name and the tag is mrf_code.
                strSQL = " SELECT mrf_code, mrf_name FROM mrform"
                strSQL += vbLf & " ORDER BY mrf_name "

                Dim dtMrForm = My_SELECT(DbConnection, strSQL, "emr")
                If dtMrForm.Rows.Count > 0 Then
                    nRow = .Rows("S_" + "EMR서식").Index
                    .Rows.Add(nRow + 1, dtMrForm.Rows.Count)
                    For Each dr As DataRow In dtMrForm.Rows
                        insertChange(nRow, Trim(dr("mrf_name") & ""), Trim(dr("mrf_code") & ""))
                    Next
                End If
                dtMrForm.Dispose()
            End If

            ' Codes are only applied after all the row blocks above have been added, because the
            ' cells are looked up by the tags set there.
            If CodeArr Is Nothing OrElse CodeArr.Length = 0 Then
                _printFormSetting.LoadSetting()
            Else
                Dim cl As Cell
                For Each _code In CodeArr
                    ' The cell is found by its Tag. Only check box cells are checked, and a code
                    ' with no matching cell is skipped.
                    cl = .GetCellFromTag(Nothing, _code)

                    If cl IsNot Nothing AndAlso TypeOf cl.CellType Is CellType.CheckBoxCellType Then
                        cl.Value = True
                    End If
                Next
            End If
        End With

        sprSelect.ResumeLayout()
    End Sub
#End Region

#Region "PRIVATE 함수 선언 "

    ''' <summary>
    ''' 콤보박스 설정
    ''' </summary>
    Private Sub YongdoComboSet()
        ' Keeps the kt rows whose code starts with "42" and whose third and fourth characters are
        ' not "00". The code shown is those two characters, so "4203" appears as "03" and "4200"
        ' is left out.
        Dim strSQL As String = "SELECT MID(kt_code,3,2) as code, kt_myung as myung  "
        strSQL += vbLf & "FROM kt "
        strSQL += vbLf & "WHERE  kt_code LIKE '42%' AND MID(kt_code,3,2) <> '00' "
        strSQL += vbLf & " ORDER BY kt_code "
        Dim dt = My_SELECT(DbConnection, strSQL, WSREC.DBDir)

        If dt.Rows.Count > 0 Then

            Dim dic As New Dictionary(Of String, String)
            ' The empty entry gives cmbSayu and cmbSayuSet a blank choice, which cmbYongdo does
            ' not have. If two kt codes share the same two characters, Dictionary.Add throws.
            Dim basicDIC As New Dictionary(Of String, String)
            basicDIC.Add("", "")

            For Each dr As DataRow In dt.Rows
                dic.Add(dr("code"), dr("myung"))
                basicDIC.Add(dr("code"), dr("myung"))
            Next

            cmbYongdo.DataSource = New BindingSource(dic, Nothing)
            cmbYongdo.DisplayMember = "Value"
            cmbYongdo.ValueMember = "Key"

            cmbSayu.DataSource = New BindingSource(basicDIC, Nothing)
            cmbSayu.DisplayMember = "Value"
            cmbSayu.ValueMember = "Key"

            ' cmbSayu and cmbSayuSet read the same dictionary through separate BindingSources, so
            ' each keeps its own selected position.
            cmbSayuSet.DataSource = New BindingSource(basicDIC, Nothing)
            cmbSayuSet.DisplayMember = "Value"
            cmbSayuSet.ValueMember = "Key"
        End If

        ' The table is disposed whether or not it returned rows. When it returned no rows, all
        ' three combos keep their earlier data.
        dt.Dispose()
        dt = Nothing
    End Sub
#End Region

#Region "EMR 관리 함수 선언"

    ''' <summary>
    ''' 위치구
    ''' </summary>
    Private ReadOnly Property WeibguCode As String
        Get
            WeibguCode = SelectValue(cmbWeibgu)
        End Get
    End Property

    ''' <summary>
    ''' 유형
    ''' </summary>
    Private ReadOnly Property YuhyungCode As String
        Get
            ' Only the codes "04" to "09" are passed on. Any other selection, such as "03" or no
            ' selection, gives an empty string.
            YuhyungCode = SelectValue(cmbYuhyung)

            If YuhyungCode = "04" OrElse YuhyungCode = "05" OrElse YuhyungCode = "06" _
                OrElse YuhyungCode = "07" OrElse YuhyungCode = "08" OrElse YuhyungCode = "09" Then
            Else
                YuhyungCode = ""
            End If
        End Get
    End Property

    ''' <summary>
    ''' 진찰
    ''' </summary>
    Private ReadOnly Property sJinchal As String
        Get
            sJinchal = SelectValue(cmbJinchal)
        End Get
    End Property

    ''' <summary>
    ''' Switches the search, PDF, cancel and print buttons and both list spreads together, so none
    ''' of them can be used while the others are off.
    ''' </summary>
    Private Sub ButtonEnabled(nEnabled As Boolean)
        cmdSearch.Enabled = nEnabled
        btnPDF.Enabled = nEnabled
        cmdCancel.Enabled = nEnabled
        btn출력.Enabled = nEnabled
        sprEMRList.Enabled = nEnabled
        sprList.Enabled = nEnabled
    End Sub

#Region "EMR 설정 = 양식순서 설정"

    ''' <summary>
    ''' EMR 양식순서
    ''' </summary>
    Private Sub EMRFormListDataSetting()
        'index 1 = 의사 서식
        'index 2 = 간호사 서식

        Dim strSQL As String = "
REPLACE INTO emrformlist ( 
efl_index, efl_code, efl_name, efl_essentiality, efl_deficiency, efl_fidelity
)  VALUES 
('01', '01', '진료기록지', '0', '0', '0' ),
('01', '02', '경과기록지', '0', '0', '0' ), 
('01', '03', '의사지시기록지', '0', '0', '0' ), 
('01', '04', 'PRN', '0', '0', '0' ), 
('01', '05', '협진기록지', '0', '0', '0' ), 
('01', '11', '한방진료기록지', '0', '0', '0' ), 
('01', '12', '한방경과기록지', '0', '0', '0' ), 
('01', '13', '한방의사지시기록지', '0', '0', '0' ), 
('02', '01', '간호기록지', '0', '0', '0' ), 
('02', '02', '투약주사기록지', '0', '0', '0' ), 
('02', '03', '바이탈사인지', '0', '0', '0' ), 
('02', '04', '간호처치기록지', '0', '0', '0' ), 
('02', '05', '임상관찰기록지', '0', '0', '0' ), 
('02', '06', 'I/O Sheet', '0', '0', '0' ), 
('02', '21', '입퇴원간호기록지', '0', '0', '0' ), 
('02', '22', '입퇴원기록지', '0', '0', '0' ), 
('02', '23', '간원서', '0', '0', '0' ), 
('02', '24', '" & GetStr("간호력(정신과)", 0) & "' , '0', '0', '0' ), 
('02', '31', '한방투약기록지', '0', '0', '0' ), 
('02', '32', '한방간호처치기록지', '0', '0', '0' ), 
('02', '50', 'DRG점검표', '0', '0', '0' ), 
('02', '51', '장기요양점검표', '0', '0', '0' ), 
('02', '52', '폐렴점검표', '0', '0', '0' ), 
('02', '53', '패혈증점검표', '0', '0', '0' ), 
('03', '10', '약국처리기록', '0', '0', '0' ), 
('03', '16', '탕제실처리기록', '0', '0', '0' ), 
('03', '20', '주사실처리기록', '0', '0', '0' ), 
('03', '30', '검사실처리기록', '0', '0', '0' ), 
('03', '36', '한방검사실처리기록', '0', '0', '0' ), 
('03', '40', '물리치료실처리기록', '0', '0', '0' ), 
('03', '41', '물리치료실경과기록', '0', '0', '0' ), 
('03', '46', '한방물리치료실처리기록', '0', '0', '0' ), 
('03', '50', '방사선처리기록', '0', '0', '0' ), 
('03', '80', '영양실처리기록', '0', '0', '0' ), 
('03', '81', '치료식영양관리', '0', '0', '0' ), 
('03', '90', '방사선판독기록', '0', '0', '0' ) "

        ' The rows are grouped by efl_index: "01" holds doctor forms, "02" nurse forms, and "03"
        ' department records, as the comments at the top of this method say. With REPLACE INTO, a
        ' row that clashes with an existing key is deleted and inserted again, so each run resets
        ' its name and the three flags to '0'. The name of code 24 is built at run time by GetStr
        ' rather than written as a fixed string.
        My_EXECUTE(DbConnection, strSQL, WSREC.DBDir)
    End Sub
#End Region

#End Region

End Class
