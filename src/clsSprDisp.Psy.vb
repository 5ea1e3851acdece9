' Renders psychotherapy session records for one patient into a FarPoint spread sheet as a
' printable form. psyFormDisplay first draws the title, patient box and column headings through
' psyFormHeaderDisplay. It then queries psysingletherapy once for each item in the list record and
' loads the first matching row into a psySingleRecord through psySingleRead. psySingleRead
' resolves the text and image signatures, falling back to group, member and doctor sign sources.
' psyFormDisplay_sub then appends that session as a block of rows below the rows already on the
' sheet, so the header must be drawn before any session.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports pelnodexCalculateStructure.modCalculate
Imports pelnodexChPrint.modChPrint
Imports pelnodexModCommon.CsString
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread
Imports pelnodexModels

Partial Public Class clsSprDisp

    ''' <summary>
    ''' One session row from psysingletherapy, with text signatures and the images resolved for the
    ''' staff sign and doctor sign columns.
    ''' </summary>
    Private Structure psySingleRecord
        Dim ymd As String
        Dim pgAuto As Integer
        Dim Jinchal As String
        Dim program As String
        Dim Contents As String
        Dim User As String
        Dim Sign As String
        Dim SignImg As Image
        Dim DocSign As String
        Dim DocSignImg As Image
    End Structure

    ''' <summary>
    ''' Returns False when the list is empty or the spread is disposed part way through, and True
    ''' only after every list item has been handled.
    ''' </summary>
    Friend Function psyFormDisplay(ByVal sprObj As FpSpread, ByVal elR As modEMRStructure.emrListRecord) As Boolean
        psyFormDisplay = False
        If elR.ciList Is Nothing OrElse elR.ciList.Count = 0 Then Exit Function

        Dim SqlStr As String

        Dim psyGubun As String
        Dim pssR As psySingleRecord
        Dim wji As pelnodexModCommon.clsWj.WjStruct


        ' Codes without an English name give Nothing here, so the title span is left empty.
        psyGubun = Get_psyEngName(elR.Code)

        wji = pelnodexModCommon.clsWj.GetChartInfoModel(elR.Chart, elR.Search_Eymd)
        '타이틀
        psyFormHeaderDisplay(sprObj, elR.sSymd, elR.sEymd, psyGubun)

        For Each cI In elR.ciList
            ' DoEvents lets the UI process messages, which can close the form, so the spread is
            ' checked both before and after it.
            If sprObj Is Nothing OrElse sprObj.IsDisposed Then Return False
            DoEvents(10)    'psyFormDisplay
            If sprObj Is Nothing OrElse sprObj.IsDisposed Then Return False

            SqlStr = " SELECT * FROM psysingletherapy "
            Select Case elR.Code
                ' Individual codes match the session by its own key, while the group codes match
                ' every session row that belongs to the group program.
                Case "NN001", "NN002", "NN003", "NN004", "NN005", "NN011", "NN012", "NN013"
                    SqlStr &= vbLf & " WHERE ps_auto = " & cI.Auto
                Case "NN021", "NN022", "NN023", "NN040", "NN062"        '그룹스~
                    SqlStr &= vbLf & " WHERE ps_pgauto = " & cI.Auto
            End Select
            SqlStr &= vbLf & " AND ps_gubun = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(elR.Code) & "' "
            SqlStr &= vbLf & " AND ps_chart = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(cI.Chart) & "' "
            SqlStr &= vbLf & " AND ps_weibgu = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(cI.Weibgu) & "' "
            SqlStr &= vbLf & " AND ps_ymd = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(cI.Ymd) & "' "
            SqlStr &= vbLf & " AND ps_cancel <> '1' "

            Dim Dt As DataTable = My_SELECT(DbConnection, SqlStr, WSREC.DBDir)
            ' Items with no matching, non-cancelled row are skipped without adding any rows to the
            ' sheet.
            If Dt.Rows.Count = 0 Then
                Dt.Dispose()
                Dt = Nothing
                Continue For
            End If

            pssR = New psySingleRecord
            ' Only the first returned row is used, even if the query matches more than one.
            Call psySingleRead(pssR, Dt.Rows(0))
            Dt.Dispose()
            ' Format groups the eight digits of the numeric date as 4-2-2 inside the progress
            ' text.
            lblProgress_Read(Format(Val(pssR.ymd), "(0000년 00월 00일)"))

            '주치의
            Call AddSpanSet(sprObj.ActiveSheet, 1, 43, 1, 6, doctorNameSeek(wji.jinchal, pssR.ymd))

            '작성함수
            Call psyFormDisplay_sub(sprObj, pssR)
        Next
        psyFormDisplay = True

    End Function

    ''' <summary>
    ''' Fills the record from one row and resolves both signatures in a fixed order: first the
    ''' stored blob, then a fallback load when no image was produced.
    ''' </summary>
    Private Sub psySingleRead(ByRef pssR As psySingleRecord, ByVal dR As DataRow)

        With pssR

            .ymd = dR!ps_ymd
            .pgAuto = dR!ps_pgauto
            .Jinchal = dR!ps_jinchal
            .program = dR!ps_program
            .Contents = Trim(dR!ps_content & "")
            ' Bare CR characters are removed and LF becomes CRLF, so both CRLF and LF line endings
            ' end up as CRLF.
            .Contents = .Contents?.Replace(vbCr, "").Replace(vbLf, vbCrLf)
            .User = Trim(dR!ps_username & "")

            If IsDBNull(dR!ps_insign) = False Then
                .Sign = System.Text.Encoding.Default.GetString(dR!ps_insign)
            Else
                .Sign = Nothing
            End If
            ' For group sessions the text sign is replaced by the group therapy's doctor sign,
            ' which is Nothing when the group row is missing.
            If .pgAuto > 0 Then    '그룹일 경우 사인 찾는다.
                .Sign = psyGroupSignSeek(.pgAuto)
            End If

            If IsDBNull(dR!ps_insign) = False Then
                ' The image is decoded from ps_insign only when Setup240 is "Y" and the current
                ' Sign text is not blank. For group sessions that text is the group sign set just
                ' above.
                If UCase(WSREC.Setup240) = "Y" And Trim(.Sign) <> "" Then
                    EMRSignRead(dR!ps_insign, .SignImg)
                Else
                    .SignImg = Nothing
                End If
            Else
                .SignImg = Nothing
            End If

            '사인없으면 회원사인에서 찾는다.
            If .SignImg Is Nothing Then
                ' Falls back to the sign registered for the writing user, looked up with
                ' DicUserSign.
                Call SignLoad_member(.User, Nothing, .SignImg, DicUserSign)
            End If

            '진찰의
            If IsDBNull(dR!ps_docsign) = False Then
                .DocSign = System.Text.Encoding.Default.GetString(dR!ps_docsign)
            Else
                .DocSign = Nothing
            End If
            If IsDBNull(dR!ps_docsign) = False Then
                ' The same Setup240 and blank-text rule as the staff sign, applied to ps_docsign.
                If UCase(WSREC.Setup240) = "Y" And Trim(.DocSign) <> "" Then
                    EMRSignRead(dR!ps_docsign, .DocSignImg)
                Else
                    .DocSignImg = Nothing
                End If
            Else
                .DocSignImg = Nothing
            End If
            '진찰의 사인 기본사인에서 SELECT
            If .DocSignImg Is Nothing Then
                ' Falls back to the examining doctor's default sign for the session date.
                Call SignLoad_doctor(.Jinchal, .ymd, "", .DocSignImg)
            End If

        End With

    End Sub

    ''' <summary>
    ''' Returns the group's pg_docsign blob converted to text, or Nothing when no group row exists.
    ''' </summary>
    Public Function psyGroupSignSeek(ByVal pgAuto As Double) As String
        psyGroupSignSeek = Nothing
        Dim SqlStr As String

        SqlStr = " SELECT pg_docsign FROM psygrouptherapy "
        SqlStr &= vbLf & vbLf & " WHERE pg_auto = " & pgAuto & " "

        Dim Dt As DataTable = My_SELECT(DbConnection, SqlStr, WSREC.DBDir)
        If Dt.Rows.Count > 0 Then
            psyGroupSignSeek = Blob_To_Str(Dt.Rows(0)!pg_docsign)
        End If
        Dt.Dispose()
        Dt = Nothing

    End Function

    ''' <summary>
    ''' Appends one session as a block of rows, one row per wrapped line of its evaluation text.
    ''' </summary>
    Private Sub psyFormDisplay_sub(ByVal sprObj As FpSpread, ByVal pssR As psySingleRecord)
        With sprObj
            .SuspendLayout()

            Dim firstRow As Integer
            ' The lambda captures firstRow itself, not its current value, so each Invoke draws the
            ' borders on the row the loop is on at that moment.
            Dim applyRowBorders As VoidCallback = Sub() ApplyBorders(sprObj, firstRow)

            With .ActiveSheet

                ' Splits the contents into lines that fit a width of 340 in the spread's font.
                ' Each line becomes its own sheet row in the 20-column evaluation span.
                Dim Contents As List(Of String) = pelnodexModCommon.CsString.SplitWidth(pssR.Contents, sprObj.Font, 340)

                ' firstRow starts at the old row count, which is the index of the first new row.
                ' Rows are added for all lines before any cell is written.
                firstRow = .RowCount '마지막 로우
                .RowCount += Contents.Count

                Dim TxCl As TextCellType
                TxCl = New TextCellType
                For Idx As Integer = 0 To Contents.Count - 1
                    If Idx = 0 Then
                        '첫번째 줄에서만
                        .Cells(firstRow, 6).CellType = TxCl

                        ' Columns: date 1-5, program 6-18, evaluation 19-38, user 39-42, sign
                        ' 43-45, doctor sign 46-48. The left edge of each span matches the
                        ' separators drawn by ApplyBorders.
                        Call AddSpanSet(sprObj.ActiveSheet, firstRow, 1, 1, 5, Format(Val(pssR.ymd), "0000-00-00"), , 2, 1)

                        Call AddSpanSet(sprObj.ActiveSheet, firstRow, 6, 1, 13, pssR.program, , 1, 1)

                        Call AddSpanSet(sprObj.ActiveSheet, firstRow, 39, 1, 4, userNameSeek(pssR.User), , 1, 1)

                        .Cells(firstRow, 19).CellType = TxCl
                        Call AddSpanSet(sprObj.ActiveSheet, firstRow, 19, 1, 20, Contents(Idx), , 1, 1)
                        ' Each row is made 5% taller than its preferred height for the line of
                        ' text it holds.
                        .Rows(firstRow).Height = .GetPreferredRowHeight(firstRow) * 1.05


                        If pssR.SignImg IsNot Nothing Then
                            ' The image span covers Contents.Count rows, so one signature fills
                            ' the whole block. With 4 lines it covers rows firstRow to firstRow+3.
                            .AddSpanCell(firstRow, 43, Contents.Count, 3)
                            .Cells(firstRow, 43).CellType = imgCell_StretchScale
                            .Cells(firstRow, 43).Value = pssR.SignImg
                        End If


                        If pssR.DocSignImg IsNot Nothing Then
                            .AddSpanCell(firstRow, 46, Contents.Count, 3)
                            .Cells(firstRow, 46).CellType = imgCell_StretchScale
                            .Cells(firstRow, 46).Value = pssR.DocSignImg
                        End If

                    Else
                        ' Later lines fill only the evaluation column. The date, program and sign
                        ' spans above are not repeated.
                        .Cells(firstRow, 19).CellType = TxCl
                        Call AddSpanSet(sprObj.ActiveSheet, firstRow, 19, 1, 20, Contents(Idx), , 1, 1)
                        .Rows(firstRow).Height = .GetPreferredRowHeight(firstRow) * 1.05
                    End If
                    applyRowBorders.Invoke()
                    firstRow += 1
                Next
                ' Draws a line under the last row across columns 1 to 48, which closes this
                ' session's block.
                Call BorderSet(sprObj.ActiveSheet, .RowCount - 1, 1, .RowCount - 1, 48, , , , , True)
            End With

            ' This is paired with SuspendLayout above and is skipped if the spread was disposed in
            ' between.
            If sprObj IsNot Nothing AndAlso Not sprObj.IsDisposed Then
                sprObj.ResumeLayout()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Draws the column separators of one session row, at the starts of the date, program,
    ''' evaluation, user and sign spans and at the right edge (49): the outer ones black, the inner
    ''' ones light gray, as DisplayState.ApplyBorders does for its sheet.
    ''' </summary>
    Private Sub ApplyBorders(sprObj As FpSpread, row As Integer)
        ' The columns are the left edges of the six spans plus 49, the edge just past column 48.
        For Each col As Integer In {1, 6, 19, 39, 43, 46, 49}
            Dim lineColor As Color = If(col = 1 OrElse col = 49, Color.Black, Color.FromArgb(211, 211, 211))
            BorderSet(sprObj.ActiveSheet, row, col, row, col, New ComplexBorderSide(ComplexBorderSideStyle.ThinLine, lineColor), True, False, False, False)
        Next
    End Sub

#Region "PSY 공통 Function"

    ''' <summary>
    ''' Resets the sheet to six rows, which drops anything drawn earlier. Rows 0 to 4 hold the title
    ''' and patient box, row 5 holds the headings, and sessions are appended from row 6.
    ''' </summary>
    Private Sub psyFormHeaderDisplay(ByVal sprObj As FpSpread, Symd As String, Eymd As String, ByVal psyGubun As String)

        sprObj.SuspendLayout()

        Dim kkk As Font      '"한방사유"

        kkk = New Font("돋움", 20, FontStyle.Bold Or FontStyle.Underline)


        With sprObj.ActiveSheet

            .RowCount = 6
            .FrozenRowCount = 5

            .HorizontalGridLine = New GridLine(GridLineType.None)
            .VerticalGridLine = New GridLine(GridLineType.None)

            '인쇄여백
            With .PrintInfo
                .Margin.Left = 10
                .Margin.Right = 10
                .Margin.Top = 10
                .Margin.Bottom = 10
                .Orientation = PrintOrientation.Portrait
            End With

            .Cells(0, 49).Value = " "
            ' With the mark in columns 1 to 6, the title moves to column 7 with width 33. Both
            ' layouts end the title at column 39, just before the label column 40.
            If WonbonMark Then      '원본마크
                Call AddWonbonMark(sprObj.ActiveSheet, 1, 1, 3, 6, CellHorizontalAlignment.Left)
                '타이틀 ----------------------------------------------------------  
                Call AddSpanSet(sprObj.ActiveSheet, 0, 7, 5, 33, psyGubun, kkk, 2, 2)
            Else
                Call AddSpanSet(sprObj.ActiveSheet, 0, 1, 5, 39, psyGubun, kkk, 2, 2)
            End If
            Call AddSpanSet(sprObj.ActiveSheet, 1, 40, 1, 3, "주치의", , 2, 2)
            Call AddSpanSet(sprObj.ActiveSheet, 1, 43, 1, 6, "", , 2, 2)

            Call AddSpanSet(sprObj.ActiveSheet, 2, 40, 1, 3, "병록번호", , 2, 2)
            ' Chart number, three spaces, then sex and age separated by a slash.
            Call AddSpanSet(sprObj.ActiveSheet, 2, 43, 1, 6, PatientRecord.Chart & Space(3) & PatientRecord.Sex & "/" & PatientRecord.Age)
            Call AddSpanSet(sprObj.ActiveSheet, 3, 40, 1, 3, "성  명", , 2, 2)
            Call AddSpanSet(sprObj.ActiveSheet, 3, 43, 1, 6, PatientRecord.CSuname)

            For Each s In {1, 2, 3}
                For Each c In {43}
                    Call BorderSet(sprObj.ActiveSheet, s, c, s, c, , True)
                Next
                Call BorderSet(sprObj.ActiveSheet, s, 40, s, 48, , , , , True)
            Next
            Call BorderSet(sprObj.ActiveSheet, 1, 40, 3, 48, , True, True, True, True)

            '평가테이블 제목----------------------------------------------------
            Call AddSpanSet(sprObj.ActiveSheet, 5, 1, 1, 5, "날짜", , 2, 2)
            Call AddSpanSet(sprObj.ActiveSheet, 5, 6, 1, 13, "프로그램", , 2, 2)
            Call AddSpanSet(sprObj.ActiveSheet, 5, 19, 1, 20, "평    가", , 2, 2)
            Call AddSpanSet(sprObj.ActiveSheet, 5, 39, 1, 4, "평가자", , 2, 2)
            Call AddSpanSet(sprObj.ActiveSheet, 5, 43, 1, 3, "사인", , 2, 2)
            Call AddSpanSet(sprObj.ActiveSheet, 5, 46, 1, 3, "의사사인", , 2, 2)

            Call BorderSet(sprObj.ActiveSheet, 5, 1, 5, 48, , , True, , True)

            ' The heading row gets dotted separators at the same columns and in the same colours
            ' as the session rows.
            For Each col In {1, 6, 19, 39, 43, 46, 49}
                Dim brdColor As Color = If(col = 1 OrElse col = 49, Color.Black, Color.FromArgb(211, 211, 211))
                Call BorderSet(sprObj.ActiveSheet, 5, col, 5, col, New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Dotted, brdColor), True, False, False)
            Next

        End With

        If sprObj IsNot Nothing AndAlso Not sprObj.IsDisposed Then
            sprObj.ResumeLayout()
        End If
    End Sub

    ''' <summary>
    ''' Matching ignores case through UCase, and unknown codes return Nothing. NN032 has a name here
    ''' but none in Get_psyEngName.
    ''' </summary>
    Private Function Get_psyName(ByVal Gubun As String) As String
        Select Case UCase(Gubun)
            Case "NN001" : Get_psyName = "개인정신치료Ⅰ"
            Case "NN002" : Get_psyName = "개인정신치료Ⅱ"
            Case "NN003" : Get_psyName = "개인정신치료Ⅲ"
            Case "NN004" : Get_psyName = "개인정신치료Ⅳ"
            Case "NN005" : Get_psyName = "개인정신치료Ⅴ"
            Case "NN011" : Get_psyName = "개인정신치료(지지요법)"
            Case "NN012" : Get_psyName = "개인정신치료(심층분석요법)"
            Case "NN013" : Get_psyName = "개인정신치료(집중요법)"
            Case "NN021" : Get_psyName = "일반집단정신치료"
            Case "NN022" : Get_psyName = "분석집단정신치료"
            Case "NN023" : Get_psyName = "집단정신치료(정신치료극)"
            Case "NN032" : Get_psyName = "가족치료(집단치료)"
            Case "NN040" : Get_psyName = "작업및 오락요법"
            Case "NN031" : Get_psyName = "가족치료(개인치료)"
            Case Else : Get_psyName = Nothing
        End Select
    End Function

    ''' <summary>
    ''' Supplies the title text for psyFormHeaderDisplay. NN062 and NN032 fall to Case Else and
    ''' return Nothing.
    ''' </summary>
    Private Function Get_psyEngName(ByVal Gubun As String) As String

        Select Case UCase(Gubun)
            Case "NN001" : Get_psyEngName = "Indivisual PsychotherapyⅠ"
            Case "NN002" : Get_psyEngName = "Indivisual PsychotherapyⅡ"
            Case "NN003" : Get_psyEngName = "Indivisual PsychotherapyⅢ"
            Case "NN004" : Get_psyEngName = "Indivisual PsychotherapyⅣ"
            Case "NN005" : Get_psyEngName = "Indivisual PsychotherapyⅤ"
            Case "NN011" : Get_psyEngName = "Supportive Indivisual Psychotherapy"
            Case "NN012" : Get_psyEngName = "Intensive Analytic Indivisual Psychotherapy"
            Case "NN013" : Get_psyEngName = "Intensive Indivisual Psychotherapy"
            Case "NN021" : Get_psyEngName = "General Group Psychotherapy"
            Case "NN022" : Get_psyEngName = "Analytic Group Psychotherapy"
            Case "NN040" : Get_psyEngName = "Occupational or Recreation Therapy"
            Case "NN023" : Get_psyEngName = "Psychodrama Gourp Psychotherapy"
            Case "NN031" : Get_psyEngName = "Group Family Therapy"
            Case Else : Get_psyEngName = Nothing
        End Select
    End Function

#End Region

End Class
