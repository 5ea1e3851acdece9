' Stand-in for the company library pelnodexModCommon (also named cspModCommon/rsModCommon): written from the callers in src/.
' This part: the hospital settings kept in baselist (bl_gubun, bl_code -> bl_myung, bl_etc1, bl_etc2), read into BaseListR.
' A setting is the row (group, name) with its value in bl_etc1, e.g. ("기간설정", "퇴원후기간_일") = "30".
Namespace pelnodexModCommon

    ''' <summary>The settings tree read from baselist by BaseListDataRead.</summary>
    Public Class BaseListRecord

        Public Class EMR뷰어Record
            Public IbDays As Integer
            Public WeDays As Integer
            Public 기본조회기간_외래 As String = ""
            Public 기본조회기간_입원 As String = ""
        End Class

        Public Class EMR인증Record
            Public 사용 As Boolean
        End Class

        Public Class 공통서식사용여부Record
            Public cfAddForm As New List(Of String)
            Public cfAddUse As New List(Of String)
        End Class

        Public Class 기간Record
            Public 퇴원후기간_일 As Integer
        End Class

        Public Class 병동Record
            Public 간호시간순서NDE As Boolean
            Public 정렬기준시간 As Boolean
        End Class

        Public Class 투석실Record
            Public 투석오더사용여부 As Boolean
        End Class

        ''' <summary>Section headings of the first-visit chart.</summary>
        Public Class 초진차트HRecord
            Public CC As String = "C/C"
            Public PI As String = "P/I"
            Public PHx As String = "P/Hx"
            Public SHx As String = "S/Hx"
            Public FHx As String = "F/Hx"
            Public ROS As String = "ROS"
            Public PLAN As String = "PLAN"
        End Class

        Public EMR뷰어 As New EMR뷰어Record
        Public EMR인증 As New EMR인증Record
        Public 공통서식사용여부 As New 공통서식사용여부Record
        Public 기간 As New 기간Record
        Public 병동 As New 병동Record
        Public 투석실 As New 투석실Record
        Public 전송간호기록 As Boolean

        ''' <summary>baselist rows of group 초진차트H, bl_code = doctor code & "_" & heading (CC, PI, ...).</summary>
        Friend 초진차트HRows As New Dictionary(Of String, String)

        ''' <summary>The first-visit chart headings for a doctor (defaults where baselist has none).</summary>
        Public ReadOnly Property 초진차트H(jinchal As String) As 초진차트HRecord
            Get
                Dim r As New 초진차트HRecord
                Dim v As String = Nothing
                If 초진차트HRows.TryGetValue(jinchal & "_CC", v) Then r.CC = v
                If 초진차트HRows.TryGetValue(jinchal & "_PI", v) Then r.PI = v
                If 초진차트HRows.TryGetValue(jinchal & "_PHx", v) Then r.PHx = v
                If 초진차트HRows.TryGetValue(jinchal & "_SHx", v) Then r.SHx = v
                If 초진차트HRows.TryGetValue(jinchal & "_FHx", v) Then r.FHx = v
                If 초진차트HRows.TryGetValue(jinchal & "_ROS", v) Then r.ROS = v
                If 초진차트HRows.TryGetValue(jinchal & "_PLAN", v) Then r.PLAN = v
                Return r
            End Get
        End Property

    End Class

    Partial Public Module modCommon

        ''' <summary>The hospital settings; filled by BaseListDataRead.</summary>
        Public BaseListR As New BaseListRecord

        Friend Function BlFlag(v As String) As Boolean
            Select Case Trim(v & "").ToUpper()
                Case "1", "Y", "TRUE" : Return True
            End Select
            Return False
        End Function

        ''' <summary>Reads baselist (WSREC.DBDir) into BaseListR and BaseListData.병동.</summary>
        Public Sub BaseListDataRead()
            Dim r As New BaseListRecord
            Dim dt As DataTable = SelectParams(WSREC.DBDir, "SELECT bl_gubun, bl_code, bl_myung, bl_etc1, bl_etc2 FROM baselist ORDER BY bl_gubun, bl_code")
            Dim cf As New SortedDictionary(Of Integer, String())
            For Each row As DataRow In dt.Rows
                Dim g As String = row("bl_gubun") & "", c As String = row("bl_code") & "", v As String = Trim(row("bl_etc1") & "")
                Select Case g
                    Case "EMR뷰어"
                        Select Case c
                            Case "IbDays" : r.EMR뷰어.IbDays = CInt(Val(v))
                            Case "WeDays" : r.EMR뷰어.WeDays = CInt(Val(v))
                            Case "기본조회기간_외래" : r.EMR뷰어.기본조회기간_외래 = v
                            Case "기본조회기간_입원" : r.EMR뷰어.기본조회기간_입원 = v
                        End Select
                    Case "EMR인증"
                        If c = "사용" Then r.EMR인증.사용 = BlFlag(v)
                    Case "공통서식사용여부"
                        ' bl_code = order number, bl_myung = form code, bl_etc1 = "1" when used.
                        cf(CInt(Val(c))) = {Trim(row("bl_myung") & ""), v}
                    Case "기간설정"
                        If c = "퇴원후기간_일" Then r.기간.퇴원후기간_일 = CInt(Val(v))
                    Case "병동"
                        Select Case c
                            Case "간호시간순서NDE" : r.병동.간호시간순서NDE = BlFlag(v)
                            Case "정렬기준시간" : r.병동.정렬기준시간 = BlFlag(v)
                            Case "Diet종류추가" : BaseListData.병동.Diet종류추가 = BlFlag(v)
                            Case "Dietcc추가" : BaseListData.병동.Dietcc추가 = BlFlag(v)
                        End Select
                    Case "투석실"
                        If c = "투석오더사용여부" Then r.투석실.투석오더사용여부 = BlFlag(v)
                    Case "전송간호기록"
                        If c = "사용" Then r.전송간호기록 = BlFlag(v)
                    Case "초진차트H"
                        r.초진차트HRows(c) = v
                End Select
            Next
            For Each kv In cf
                r.공통서식사용여부.cfAddForm.Add(kv.Value(0))
                r.공통서식사용여부.cfAddUse.Add(kv.Value(1))
            Next
            dt.Dispose()
            BaseListR = r
        End Sub

    End Module

    ''' <summary>Writes baselist settings.</summary>
    Public Class clsBaseList
        ''' <summary>Stores value as the setting (group, name) in baselist.</summary>
        Public Shared Sub Replace(group As String, name As String, value As String)
            modCommon.ExecParams(modCommon.WSREC.DBDir, "REPLACE INTO baselist (bl_gubun, bl_code, bl_etc1) VALUES (@g, @c, @v)",
                                 "@g", group, "@c", name, "@v", If(value, ""))
        End Sub
    End Class

    Public Class BaseListModel
        Public gubun As String
        Public code As String
        Public myung As String
        Public etc1 As String
        Public etc2 As String
    End Class

    ''' <summary>Reads baselist rows; holds the ward settings read by BaseListDataRead.</summary>
    Public Class BaseListData

        Public Class 병동Record
            Public Diet종류추가 As Boolean
            Public Dietcc추가 As Boolean
        End Class

        Public Shared 병동 As New 병동Record

        ''' <summary>The first baselist row matching the caller's "AND ..." condition (an empty model if none).</summary>
        Public Shared Function GetModel(columns As String, whereAnd As String) As BaseListModel
            Return Repo.GetModel(Of BaseListModel)("baselist", modCommon.WSREC.DBDir, columns, whereAnd)
        End Function

    End Class

End Namespace
