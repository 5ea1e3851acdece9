' Renders one patient's visit records into a FarPoint Spread sheet, one stacked block per visit.
' jinryoFormDisplay first runs a certification check, then walks the months between the start and
' end day, reading each month's jr, jy and js tables into EMRJinryoForm objects gathered in a
' JinryoContext. After the shared header it passes each form in turn to jinryoFormDisplay_sub,
' which appends rows to the bottom of the active sheet: header fields, signature image, basic exam
' text, the diagnosis table, order lines and note rows. ReplaceActiveSheet gives a reused control
' a blank sheet, and every query goes through ParamRows with bound @-parameters.
Option Strict Off
Option Explicit On

Imports System.Text
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports pelnodexModels.Doc
Imports pelnodexModels.EMR
Imports pelnodexModCommon
Imports pelnodexModComSpread

Partial Public Class clsSprDisp
	
    ''' <summary>
    ''' Appends one visit's block below whatever the sheet already holds and never clears earlier
    ''' rows, so calling it once per form stacks the visits in call order. tHanbang adds the 혈자리
    ''' column and narrows the 용법 span by six columns. showWriteDate puts the write time on the
    ''' block's first row. All spans sit on a 48-column grid starting at column 1.
    ''' </summary>
    Private Overloads Sub jinryoFormDisplay_sub(sprObj As FarPoint.Win.Spread.FpSpread, JinR As EMRJinryoForm, Optional tHanbang As Boolean = False, Optional showWriteDate As Boolean = False)
        ' Layout stays suspended for the whole build and is resumed at the end only on a control
        ' that has not been disposed.
        sprObj.SuspendLayout()

        Dim sp18 = New Font("돋움", 9, FontStyle.Bold)
        Dim ht As Integer
        Dim shObj = sprObj.ActiveSheet

        ' Every new row goes through this lambda. It grows the sheet by one, points the captured
        ' ht at the new last row and sets its height to 20, so the lines after each call write
        ' into that row.
        Dim addRow = Sub()
                         shObj.RowCount += 1
                         ht = shObj.RowCount - 1
                         shObj.SetRowHeight(ht, 20)
                     End Sub

        ' The block always opens with one row. With showWriteDate its right side holds the write
        ' time, with the label in columns 35–39 and the value in 40–48; otherwise the row stays
        ' empty.
        If showWriteDate Then
            addRow()
            AddSpanSet(shObj, ht, 35, 1, 5, "작성일시 :", sp18, CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
            AddSpanSet(shObj, ht, 40, 1, 9, getDate(JinR.writeDate, Date.MinValue).ToString("yyyy-MM-dd HH:mm:ss"), , CellHorizontalAlignment.Right, CellVerticalAlignment.Center)
        Else
            addRow()
        End If
        ' The border across columns 1 to 48 of the opening row marks where this visit starts under
        ' the previous one.
        BorderSet(sprObj.ActiveSheet, ht, 1, ht, 48, Nothing, False, False, False, True)

        addRow()

        ' Each field row uses the same label/value pattern: labels span 5 columns and are bold and
        ' right-aligned, and the values after them are left-aligned. Here the spans are 1–5, 6–12,
        ' 13–17, 18–24, 25–29, 30–37, 38–42 and 43–48, which add up to 48 columns.
        shObj.AddSpanCell(ht, 1, 1, 5)
        shObj.Cells(ht, 1).Value = "진료일자 :"
        shObj.Cells(ht, 1).VerticalAlignment = CellVerticalAlignment.Center
        shObj.Cells(ht, 1).HorizontalAlignment = CellHorizontalAlignment.Right
        shObj.Cells(ht, 1).Font = sp18
        shObj.AddSpanCell(ht, 6, 1, 7)
        shObj.Cells(ht, 6).Value = vbFormat(JinR.Ymd, "0000년 00월 00일")
        shObj.Cells(ht, 6).VerticalAlignment = CellVerticalAlignment.Center
        shObj.Cells(ht, 6).HorizontalAlignment = CellHorizontalAlignment.Left
        shObj.AddSpanCell(ht, 13, 1, 5)
        shObj.Cells(ht, 13).Value = "환자유형 :"
        shObj.Cells(ht, 13).VerticalAlignment = CellVerticalAlignment.Center
        shObj.Cells(ht, 13).HorizontalAlignment = CellHorizontalAlignment.Right
        shObj.Cells(ht, 13).Font = sp18
        shObj.AddSpanCell(ht, 18, 1, 7)
        shObj.Cells(ht, 18).Value = JinR.YuhyungName
        shObj.Cells(ht, 18).VerticalAlignment = CellVerticalAlignment.Center
        shObj.Cells(ht, 18).HorizontalAlignment = CellHorizontalAlignment.Left
        shObj.AddSpanCell(ht, 25, 1, 5)
        shObj.Cells(ht, 25).Value = "진료구분 :"
        shObj.Cells(ht, 25).VerticalAlignment = CellVerticalAlignment.Center
        shObj.Cells(ht, 25).HorizontalAlignment = CellHorizontalAlignment.Right
        shObj.Cells(ht, 25).Font = sp18
        shObj.AddSpanCell(ht, 30, 1, 8)
        shObj.Cells(ht, 30).Value = JinR.ChojaeName
        shObj.Cells(ht, 30).VerticalAlignment = CellVerticalAlignment.Center
        shObj.Cells(ht, 30).HorizontalAlignment = CellHorizontalAlignment.Left
        shObj.AddSpanCell(ht, 38, 1, 5)
        shObj.Cells(ht, 38).Value = "외래/입원 :"
        shObj.Cells(ht, 38).VerticalAlignment = CellVerticalAlignment.Center
        shObj.Cells(ht, 38).HorizontalAlignment = CellHorizontalAlignment.Right
        shObj.Cells(ht, 38).Font = sp18
        shObj.AddSpanCell(ht, 43, 1, 6)
        ' Only Weibgu "1" shows 입원; every other value, blank included, shows 외래.
        shObj.Cells(ht, 43).Value = If(JinR.Weibgu = "1", "입원", "외래")
        shObj.Cells(ht, 43).VerticalAlignment = CellVerticalAlignment.Center
        shObj.Cells(ht, 43).HorizontalAlignment = CellHorizontalAlignment.Left

        addRow()

        shObj.AddSpanCell(ht, 1, 1, 5)
        shObj.Cells(ht, 1).Value = "사업장기호 :"
        shObj.Cells(ht, 1).VerticalAlignment = CellVerticalAlignment.Center
        shObj.Cells(ht, 1).HorizontalAlignment = CellHorizontalAlignment.Right
        shObj.Cells(ht, 1).Font = sp18
        shObj.AddSpanCell(ht, 6, 1, 7)
        shObj.Cells(ht, 6).Value = JinR.SaupKiho
        shObj.Cells(ht, 6).VerticalAlignment = CellVerticalAlignment.Center
        shObj.Cells(ht, 6).HorizontalAlignment = CellHorizontalAlignment.Left
        shObj.AddSpanCell(ht, 13, 1, 5)
        shObj.Cells(ht, 13).Value = "사업장명칭 :"
        shObj.Cells(ht, 13).VerticalAlignment = CellVerticalAlignment.Center
        shObj.Cells(ht, 13).HorizontalAlignment = CellHorizontalAlignment.Right
        shObj.Cells(ht, 13).Font = sp18
        shObj.AddSpanCell(ht, 18, 1, 20)
        shObj.Cells(ht, 18).Value = JinR.SaupKihoName
        shObj.Cells(ht, 18).VerticalAlignment = CellVerticalAlignment.Center
        shObj.Cells(ht, 18).HorizontalAlignment = CellHorizontalAlignment.Left
        shObj.AddSpanCell(ht, 38, 1, 5)
        shObj.Cells(ht, 38).Value = "증번호 :"
        shObj.Cells(ht, 38).VerticalAlignment = CellVerticalAlignment.Center
        shObj.Cells(ht, 38).HorizontalAlignment = CellHorizontalAlignment.Right
        shObj.Cells(ht, 38).Font = sp18
        shObj.AddSpanCell(ht, 43, 1, 6)
        shObj.Cells(ht, 43).Value = JinR.JungNo
        shObj.Cells(ht, 43).VerticalAlignment = CellVerticalAlignment.Center
        shObj.Cells(ht, 43).HorizontalAlignment = CellHorizontalAlignment.Left

        addRow()

        shObj.AddSpanCell(ht, 1, 1, 5)
        shObj.Cells(ht, 1).Value = "진료과목 :"
        shObj.Cells(ht, 1).VerticalAlignment = CellVerticalAlignment.Center
        shObj.Cells(ht, 1).HorizontalAlignment = CellHorizontalAlignment.Right
        shObj.Cells(ht, 1).Font = sp18
        shObj.AddSpanCell(ht, 6, 1, 7)
        shObj.Cells(ht, 6).Value = JinR.KwamokName
        shObj.Cells(ht, 6).VerticalAlignment = CellVerticalAlignment.Center
        shObj.Cells(ht, 6).HorizontalAlignment = CellHorizontalAlignment.Left
        shObj.AddSpanCell(ht, 13, 1, 5)
        shObj.Cells(ht, 13).Value = "진료의사 :"
        shObj.Cells(ht, 13).VerticalAlignment = CellVerticalAlignment.Center
        shObj.Cells(ht, 13).HorizontalAlignment = CellHorizontalAlignment.Right
        shObj.Cells(ht, 13).Font = sp18
        shObj.AddSpanCell(ht, 18, 1, 7)
        shObj.Cells(ht, 18).Value = JinR.DocName
        shObj.Cells(ht, 18).VerticalAlignment = CellVerticalAlignment.Center
        shObj.Cells(ht, 18).HorizontalAlignment = CellHorizontalAlignment.Left
        shObj.AddSpanCell(ht, 25, 1, 5)
        shObj.Cells(ht, 25).Value = "면허번호 :"
        shObj.Cells(ht, 25).VerticalAlignment = CellVerticalAlignment.Center
        shObj.Cells(ht, 25).HorizontalAlignment = CellHorizontalAlignment.Right
        shObj.Cells(ht, 25).Font = sp18
        shObj.AddSpanCell(ht, 30, 1, 8)
        shObj.Cells(ht, 30).Value = JinR.DocMeonheo
        shObj.Cells(ht, 30).VerticalAlignment = CellVerticalAlignment.Center
        shObj.Cells(ht, 30).HorizontalAlignment = CellHorizontalAlignment.Left
        shObj.AddSpanCell(ht, 38, 1, 5)
        shObj.Cells(ht, 38).Value = "Sign :"
        shObj.Cells(ht, 38).VerticalAlignment = CellVerticalAlignment.Center
        shObj.Cells(ht, 38).HorizontalAlignment = CellHorizontalAlignment.Right
        shObj.Cells(ht, 38).Font = sp18

        Dim signImage As Image = Nothing
        ' DocSign is decoded with code page 949 only to test its content. When it is null or reads
        ' as "0" or empty, the signature is looked up by doctor and visit day instead of being
        ' read from the stored bytes. Whichever branch runs is handed signImage, and its value
        ' afterwards is what the image cell shows.
        If JinR.DocSign Is Nothing OrElse System.Text.Encoding.GetEncoding(949).GetString(JinR.DocSign) = "0" OrElse System.Text.Encoding.GetEncoding(949).GetString(JinR.DocSign) = "" Then
            SignLoad_doctor(JinR.Jinchal, JinR.Ymd, "", signImage)
        Else
            EMRSignRead(JinR.DocSign, signImage)
        End If

        ' This row is added without moving ht, so the image span starts on the doctor row and
        ' covers two rows by columns 43–45. ht moves to the extra row afterwards, and that row
        ' keeps the sheet's default height rather than 20.
        shObj.RowCount += 1
        shObj.AddSpanCell(ht, 43, 2, 3)
        shObj.Cells(ht, 43).CellType = imgCell_StretchScale
        shObj.Cells(ht, 43).Value = signImage

        ht = shObj.RowCount - 1

        ' The border goes under the extra row, below the signature, and closes the header part of
        ' the block.
        BorderSet(sprObj.ActiveSheet, ht, 1, ht, 48, Nothing, False, False, False, True)

        '--기초검사 및 내역등록 
        If Not Trim(JinR.BaseGumsa) = "" Then

            ' Basic exam text appears only when it holds more than whitespace. It gets a bold
            ' title row, then one row spanning all 48 columns.
            addRow()

            shObj.AddSpanCell(ht, 1, 1, 5)
            shObj.Cells(ht, 1).Value = "기초검사"
            shObj.Cells(ht, 1).VerticalAlignment = CellVerticalAlignment.Center
            shObj.Cells(ht, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            shObj.Cells(ht, 1).Font = sp18

            addRow()

            shObj.AddSpanCell(ht, 1, 1, 48)
            shObj.Cells(ht, 1).Value = JinR.BaseGumsa
            shObj.Cells(ht, 1).VerticalAlignment = CellVerticalAlignment.Center
            shObj.Cells(ht, 1).HorizontalAlignment = CellHorizontalAlignment.Left

        End If

        ''상병코드 데이타 출력//
        If Not JinR.ListesR Is Nothing Then
            ' A null list and an empty list both skip the whole diagnosis table, title row
            ' included.
            If JinR.ListesR.Count > 0 Then

                addRow()

                AddSpanSet(shObj, ht, 1, 1, 5, "진료상병", New Font(sprObj.Font, FontStyle.Bold), CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                addRow()
                ' The header spans are 1–5, 6–24, 25–29, 30–31, 32–38, 39–42 and 43–46. Each
                ' diagnosis row below reuses exactly these spans, so its values line up with their
                ' titles.
                AddSpanSet(shObj, ht, 1, 1, 5, "상병코드", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                AddSpanSet(shObj, ht, 6, 1, 19, "상병명칭", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                AddSpanSet(shObj, ht, 25, 1, 5, "주상병구분", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                AddSpanSet(shObj, ht, 30, 1, 2, "P", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                AddSpanSet(shObj, ht, 32, 1, 7, "과목", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                AddSpanSet(shObj, ht, 39, 1, 4, "상해외인", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                AddSpanSet(shObj, ht, 43, 1, 4, "특정기호", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                BorderSet(shObj, ht, 1, ht, 48, New ComplexBorderSide(ComplexBorderSideStyle.Thin, Color.Black), False, False, False, True)
                For i = 0 To JinR.ListesR.Count - 1
                    With JinR.ListesR.Item(i)
                        addRow()
                        AddSpanSet(shObj, ht, 1, 1, 5, .skCode, , CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
                        AddSpanSet(shObj, ht, 6, 1, 19, .skName, , CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
                        AddSpanSet(shObj, ht, 25, 1, 5, .Ju, , CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
                        AddSpanSet(shObj, ht, 30, 1, 2, .Part, , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                        AddSpanSet(shObj, ht, 32, 1, 7, .kwamokName, , CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
                        AddSpanSet(shObj, ht, 39, 1, 4, .Sanghae, , CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
                        AddSpanSet(shObj, ht, 43, 1, 4, .vCode, , CellHorizontalAlignment.Left, CellVerticalAlignment.Center)
                    End With
                Next
            End If
        End If
        ''///상병코드 출력

        ''진료상세내역출력
        If (Not JinR.ListejR Is Nothing AndAlso JinR.ListejR.Count > 0) Or (Not JinR.ListecR Is Nothing AndAlso JinR.ListecR.Count > 0) Then

            ' The section opens when either orders or notes exist, so a visit with notes but no
            ' orders still gets the title and column header. Each side checks for null before
            ' reading Count.
            addRow()

            shObj.AddSpanCell(ht, 1, 1, 5)
            shObj.Cells(ht, 1).Value = "진료내역"
            shObj.Cells(ht, 1).VerticalAlignment = CellVerticalAlignment.Center
            shObj.Cells(ht, 1).HorizontalAlignment = CellHorizontalAlignment.Left
            shObj.Cells(ht, 1).Font = sp18

            addRow()

            shObj.AddSpanCell(ht, 1, 1, 4)
            shObj.Cells(ht, 1).Value = "병원코드"
            shObj.Cells(ht, 1).VerticalAlignment = CellVerticalAlignment.Center
            shObj.Cells(ht, 1).HorizontalAlignment = CellHorizontalAlignment.Center
            shObj.AddSpanCell(ht, 5, 1, 4)
            shObj.Cells(ht, 5).Value = "전산코드"
            shObj.Cells(ht, 5).VerticalAlignment = CellVerticalAlignment.Center
            shObj.Cells(ht, 5).HorizontalAlignment = CellHorizontalAlignment.Center
            ' With EMR인증 on, columns 9–10 become a 속성 column for the PRN/Self/응급 marker and the
            ' name narrows to 11–24. With it off, the name takes 9–24. The order rows below follow
            ' the same switch.
            If BaseListR.EMR인증.사용 Then
                AddSpanSet(shObj, ht, 9, 1, 2, "속성", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                AddSpanSet(shObj, ht, 11, 1, 14, "명칭", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Else
                AddSpanSet(shObj, ht, 9, 1, 16, "명칭", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            End If
            shObj.AddSpanCell(ht, 25, 1, 1)
            shObj.Cells(ht, 25).Value = "G"
            shObj.Cells(ht, 25).VerticalAlignment = CellVerticalAlignment.Center
            shObj.Cells(ht, 25).HorizontalAlignment = CellHorizontalAlignment.Center
            shObj.AddSpanCell(ht, 26, 1, 2)
            shObj.Cells(ht, 26).Value = "예외"
            shObj.Cells(ht, 26).VerticalAlignment = CellVerticalAlignment.Center
            shObj.Cells(ht, 26).HorizontalAlignment = CellHorizontalAlignment.Center
            shObj.AddSpanCell(ht, 28, 1, 4)
            shObj.Cells(ht, 28).Value = "일투"
            shObj.Cells(ht, 28).VerticalAlignment = CellVerticalAlignment.Center
            shObj.Cells(ht, 28).HorizontalAlignment = CellHorizontalAlignment.Center
            shObj.AddSpanCell(ht, 32, 1, 1)
            shObj.Cells(ht, 32).Value = "D"
            shObj.Cells(ht, 32).VerticalAlignment = CellVerticalAlignment.Center
            shObj.Cells(ht, 32).HorizontalAlignment = CellHorizontalAlignment.Center
            shObj.AddSpanCell(ht, 33, 1, 2)
            shObj.Cells(ht, 33).Value = "총투"
            shObj.Cells(ht, 33).VerticalAlignment = CellVerticalAlignment.Center
            shObj.Cells(ht, 33).HorizontalAlignment = CellHorizontalAlignment.Center

            ' The 용법 header spans 37–48 with the setting on and 35–42 with it off. The order rows
            ' size their own 용법 span by tHanbang instead.
            If BaseListR.EMR인증.사용 Then
                AddSpanSet(shObj, ht, 35, 1, 2, "구분", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                AddSpanSet(shObj, ht, 37, 1, 12, "용법/참고", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            Else
                AddSpanSet(shObj, ht, 35, 1, 8, "용법", , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
            End If
            If tHanbang Then
                shObj.AddSpanCell(ht, 43, 1, 6)
                shObj.Cells(ht, 43).Value = "혈자리"
                shObj.Cells(ht, 43).VerticalAlignment = CellVerticalAlignment.Center
                shObj.Cells(ht, 43).HorizontalAlignment = CellHorizontalAlignment.Center
            End If
            BorderSet(shObj, ht, 1, ht, 48, New ComplexBorderSide(ComplexBorderSideStyle.Thin, Color.Black), False, False, False, True)

            '//진료내역출력
            Static txtCellTypeMulti As New TextCellType With {
                .Multiline = True, .WordWrap = True, .MaxLength = 99999
            }
            ' Both cell types are Static, so they are built on the first call and then shared by
            ' every row of every later call on this instance. The multi-line type wraps long text,
            ' and the single type shrinks text to fit its cell.
            Static txtCellTypeSingle As New TextCellType With {
                .ShrinkToFit = True
            }

            Dim 보험약Filter As Predicate(Of emrChamgoRecord)

            ' The note writer is tied to this sheet and this form through nested contexts, and its
            ' Refresh2 callback is the context's AppendRow. It is used only by the two WriteRows
            ' calls after the order lines.
            Dim notes As New ChamgoRowsWriter(Nothing) With {.Context = New SheetContext(Nothing) With {.Sheet = shObj,
                .Context = New FormState(Nothing) With {.Form = JinR, .Sheet = shObj, .Owner = Me}}}
            notes.Refresh2 = AddressOf notes.Context.AppendRow

            '// 보험진료 출력
            보험약Filter = Function(ecR) ecR.ChGubun = "3"
            ' Order lines are written one row each, in list order, before any note row.
            If Not JinR.ListejR Is Nothing AndAlso JinR.ListejR.Count > 0 Then
                For Each eJR In JinR.ListejR
                    addRow()
                    ' The marker is set only with EMR인증 on, and the checks run in this order. So a
                    ' PRN order shows (PRN) even when its Gu is "8" or its er is "1".
                    Dim [rem] As String = Nothing
                    If BaseListR.EMR인증.사용 Then
                        If eJR.isPrn Then
                            [rem] = "(PRN)"
                        ElseIf eJR.Gu = "8" Then
                            [rem] = "(Self)"
                        ElseIf eJR.er = "1" Then
                            [rem] = "(응급)"
                        End If
                    End If
                    ' An order with a blank code is shown by name only, wrapped across columns
                    ' 7–46. No code, dose or 용법 cells are filled for it.
                    If Trim(eJR.ysCode) = "" Then
                        '// 약물미등록인경우 출력.
                        Dim ysCode = eJR.ysName
                        shObj.Cells(ht, 7).CellType = txtCellTypeMulti
                        AddSpanSet(shObj, ht, 7, 1, 40, ysCode, , CellHorizontalAlignment.Left, CellVerticalAlignment.General)
                        ' Row height is the preferred height plus 10%, rounded, and anything under
                        ' 30 falls back to 20. For example, a preferred 25 gives 28 and the row
                        ' stays at 20, while a preferred 40 gives 44 and the row grows.
                        Dim prefH = CInt(shObj.GetPreferredRowHeight(ht, True) * 1.1)
                        shObj.Rows(ht).Height = If(prefH < 30, 20, prefH)
                    Else
                        ' A name wider than 270 pixels in the control's font gets the wrapping
                        ' type. With EMR인증 on, the next line overrides it with shrink-to-fit,
                        ' because column 9 then holds the marker and the name moves to column 11.
                        If TextRenderer.MeasureText(eJR.ysName, sprObj.Font).Width > 270 Then
                            shObj.Cells(ht, 9).CellType = txtCellTypeMulti
                        End If
                        If BaseListR.EMR인증.사용 Then
                            shObj.Cells(ht, 9).CellType = txtCellTypeSingle
                            AddSpanSet(shObj, ht, 9, 1, 2, [rem], , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                            AddSpanSet(shObj, ht, 11, 1, 14, eJR.ysName, , CellHorizontalAlignment.Left, CellVerticalAlignment.Top)
                        Else
                            AddSpanSet(shObj, ht, 9, 1, 16, eJR.ysName, , CellHorizontalAlignment.Left, CellVerticalAlignment.Top)
                        End If
                        Dim prefH = CInt(shObj.GetPreferredRowHeight(ht, True) * 1.1)
                        shObj.Rows(ht).Height = If(prefH < 30, 20, prefH)

                        ' GetText's result is written back into the order's own gubun, so
                        ' displaying a form changes it. A second display of the same form passes
                        ' GetText the already converted value.
                        eJR.gubun = EMR인증.JyGubun.GetText(eJR.gubun, Nothing, eJR.hCode, eJR.mCode, eJR.ysCode)

                        ' The code columns, Gu, exception code and the three dose counts fill the
                        ' spans 1–4, 5–8, 25, 26–27, 28–31, 32 and 33–34, matching the header
                        ' titles.
                        AddSpanSet(shObj, ht, 1, 1, 4, eJR.ysCode, , CellHorizontalAlignment.Left, CellVerticalAlignment.General)
                        AddSpanSet(shObj, ht, 5, 1, 4, eJR.yCode, , CellHorizontalAlignment.Left, CellVerticalAlignment.General)
                        AddSpanSet(shObj, ht, 25, 1, 1, eJR.Gu, , CellHorizontalAlignment.Left, CellVerticalAlignment.General)
                        AddSpanSet(shObj, ht, 26, 1, 2, eJR.Wecode, , CellHorizontalAlignment.Center, CellVerticalAlignment.General)
                        AddSpanSet(shObj, ht, 28, 1, 4, eJR.Ilto, , CellHorizontalAlignment.Right, CellVerticalAlignment.General)
                        AddSpanSet(shObj, ht, 32, 1, 1, eJR.Haesu, , CellHorizontalAlignment.Right, CellVerticalAlignment.General)
                        AddSpanSet(shObj, ht, 33, 1, 2, eJR.Chongto, , CellHorizontalAlignment.Right, CellVerticalAlignment.General)

                        If BaseListR.EMR인증.사용 Then
                            shObj.Cells(ht, 35).CellType = txtCellTypeSingle
                            AddSpanSet(shObj, ht, 35, 1, 2, If(eJR.gubun = "", "", $"{eJR.gubun}"), , CellHorizontalAlignment.Center, CellVerticalAlignment.Center)
                            ' 용법 and the note are joined with a slash only when both are
                            ' non-empty. The span is 6 columns (37–42) with tHanbang, leaving
                            ' 43–48 for 혈자리, and 12 columns (37–48) without it.
                            AddSpanSet(shObj, ht, 37, 1, 6 + If(tHanbang, 0, 6), eJR.yongbupName +
                                       If(eJR.yongbupName <> "" AndAlso eJR.chamgo <> "", "/", "") +
                                       eJR.chamgo, , CellHorizontalAlignment.Left, CellVerticalAlignment.General)
                        Else

                            ' Without EMR인증, the 용법 span is 8 + 6 = 14 columns (35–48), or 8
                            ' columns (35–42) when 혈자리 needs 43–48.
                            AddSpanSet(shObj, ht, 35, 1, 8 + If(tHanbang, 0, 6), eJR.yongbupName, , CellHorizontalAlignment.Left, CellVerticalAlignment.General)

                        End If
                        If tHanbang Then
                            AddSpanSet(shObj, ht, 43 + 0, 1, 6, eJR.hyNames, , CellHorizontalAlignment.Left, CellVerticalAlignment.General)
                        End If


                    End If
                Next eJR
            End If
            ' Notes are written in two passes: records whose ChGubun is "3" first, then all the
            ' others. The two predicates are exact complements, so each note record falls under
            ' exactly one of the two calls.
            notes.WriteRows(보험약Filter)

            ''Self/기타 처방.
            보험약Filter = Function(ecR) ecR.ChGubun <> "3"
            notes.WriteRows(보험약Filter)
        End If
        ''진료상세내역출력
        If Not sprObj Is Nothing AndAlso Not sprObj.IsDisposed Then
            sprObj.ResumeLayout()
        End If
    End Sub
    ''' <summary>
    ''' Loads every visit of the current patient between Symd and Eymd and draws them into sprObj,
    ''' or into a new control that is printed when sprObj is Nothing. It returns False when
    ''' certification fails, when no visit is found, or when the control is gone before drawing
    ''' ends. The Not… flags and Trust narrow what is loaded, and OnlyJuSangbyung keeps one
    ''' diagnosis per visit.
    ''' </summary>
    Public Function jinryoFormDisplay(sprObj As FpSpread, Symd As String, Eymd As String, Saup As String, Weibgu As String, Yuhyung As String,
                                      Monthly As Boolean, Hanbang As Boolean, NotMichunggu As Boolean, NotSangbyung As Boolean, OnlyJuSangbyung As Boolean,
                                      NotJujung As Boolean, Jinchal As String, NotChamgo As Boolean, ShowWriteDate As Boolean, NotMukum As Boolean, Trust As String) As Boolean
        ' The check runs before any reading. A failure returns False and leaves the control
        ' untouched.
        If Not (New Cert.EMRCertCheck(RequestKind.EMR_Progress) With {.saup = Saup, .saupList = New List(Of String) From {Saup}, .chart = PatientRecord.Chart, .weibgu = Weibgu, .sYmd = Symd, .eYmd = Eymd, .jinchal = Jinchal}).CertCheck() Then Return False

        ' Korean-medicine visits live in MisDir, the others in JinryoDir, one jr/js table per month.
        Dim db As String = If(Hanbang, WSREC.MisDir, WSREC.JinryoDir) & Saup
        ' Symd and Eymd are expected as eight-digit yyyyMMdd values. Val turns each into a number
        ' that the 0000-00-00 pattern splits into yyyy-MM-dd for CDate. The queries still compare
        ' against the original strings through param.
        Dim sDate As Date = CDate(Format(Val(Symd), "0000-00-00"))
        Dim eDate As Date = CDate(Format(Val(Eymd), "0000-00-00"))
        ' The same filters as the list loaders: ward type above 0, patient type from 4, doctor when given.
        Dim filter As String = If(Val(Weibgu) > 0, " AND jr_weibgu = @Weibgu", "") & If(Val(Yuhyung) >= 4, " AND jr_yuhyung = @Yuhyung", "") & If(Trim(Jinchal & "") <> "", " AND jr_jinchal = @Jinchal", "")
        ' ParamRows binds every property here, including those whose clause the filter left out;
        ' the SQL simply does not reference them.
        Dim param = New With {Key .Saup = Saup, Key .Chart = PatientRecord.Chart, Key .Symd = Symd, Key .Eymd = Eymd, Key .Weibgu = Weibgu, Key .Yuhyung = Yuhyung, Key .Jinchal = Jinchal}
        ' GetJinR keeps one doctor's visit apart from another's on the same day only under these settings.
        Dim byDoctor = Function(w As String) (UCase(Trim(WorkKwaSuRecords(Val(Saup)).kSetup10)) = "M" Or UCase(Trim(WorkKwaSuRecords(Val(Saup)).kSetup28)) = "Y") And Trim(w) = "2" And Trim(WSREC.Setup250) = "Y"

        ' Forms are collected in month order, then in GROUP BY order within a month, and that
        ' order is the print order.
        Dim ctx As New JinryoContext(Nothing) With {.UseLatestCode = Hanbang, .Forms = New List(Of EMRJinryoForm)}
        For Each month As Date In DateUtils.LoopMonthRange(sDate, eDate)
            Dim ym As String = Format(month, "yyyyMM")
            ' A month without a jr table is skipped entirely, its diagnoses included, because this
            ' Continue comes before the js read.
            If Not TableExists(db, "jr" & ym) Then Continue For
            lblProgress_Read(ym)
            ' Each result row is one visit, grouped by day, ward type, patient type and doctor.
            ' Deleted rows (jr_dc "1") are left out, and MAX(jr_writedate) keeps the group's
            ' latest write time.
            Dim keys = ParamRows("SELECT jr_ymd, jr_weibgu, jr_yuhyung, jr_jinchal, MAX(jr_writedate) jr_writedate FROM " & db & ".jr" & ym &
                " WHERE jr_saup = @Saup AND jr_chart = @Chart AND jr_ymd >= @Symd AND jr_ymd <= @Eymd AND jr_dc <> '1'" & filter &
                " GROUP BY jr_ymd, jr_weibgu, jr_yuhyung, jr_jinchal ORDER BY jr_ymd, jr_weibgu, jr_yuhyung, jr_jinchal", param)
            For Each k As DataRow In keys.Rows
                ' Index2 is the position the form will take if it is added, since nothing is added
                ' between here and the Add below.
                Dim loader As New JinryoOrderLoader(Nothing) With {.Context = ctx, .Index2 = ctx.Forms.Count,
                    .Form = GetJinR(Saup, PatientRecord.Chart, k!jr_ymd, k!jr_weibgu, k!jr_yuhyung, k!jr_jinchal, Hanbang)}
                ' Outside the split settings GetJinR ignores the doctor, so a second doctor's visit
                ' that day reads back the first one: it is skipped.
                If String.IsNullOrEmpty(loader.Form.Ymd) OrElse ctx.Forms.Exists(AddressOf loader.MatchesForm) Then Continue For
                ' This is computed before the form is added, so it is True only when no earlier
                ' form shares the day.
                Dim firstOfDay = Not ctx.Forms.Exists(Function(f) f.Ymd = loader.Form.Ymd)
                loader.Form.writeDate = Trim(k!jr_writedate & "")
                ' Orders are read from the same month's jy table. The doctor clause applies only
                ' when byDoctor holds for this form's ward type.
                loader.Form.ListejR = JinryoOrders(db, ym, Saup, loader.Form, byDoctor(loader.Form.Weibgu), Hanbang, NotMichunggu, NotMukum, NotChamgo, Trust)
                ' Both lists start empty. Diagnoses are added only after all of the month's visits
                ' exist.
                loader.Form.ListesR = New List(Of emrSkRecord)
                loader.Form.ListecR = New List(Of emrChamgoRecord)
                ctx.Forms.Add(loader.Form)
                ' PRN orders are kept per chart and day, so they go with the day's first visit, after
                ' its own orders. They are no 위탁 lines, so "위탁진료관리만" leaves them out.
                If firstOfDay AndAlso Trust <> "2" Then loader.LoadOrders()
                ' Each order's 참고사항 is printed as a note row under the orders.
                If Not NotChamgo Then
                    ' Each order with a non-blank note yields one note record. Its Seq and Dup
                    ' both take the order's 1-based Seq, and ChGubun takes the order's Gu, which
                    ' the "3" filter in the display splits on.
                    For Each o In loader.Form.ListejR.Where(Function(x) Trim(x.chamgo & "") <> "")
                        loader.Form.ListecR.Add(New emrChamgoRecord With {.Chart = loader.Form.Chart, .Ymd = loader.Form.Ymd, .Weibgu = loader.Form.Weibgu, .Yuhyung = loader.Form.Yuhyung,
                            .Jinchal = loader.Form.Jinchal, .Seq = o.Seq, .Dup = o.Seq, .spCode = o.ysCode, .Chamgo = o.chamgo, .ChGubun = o.Gu})
                    Next
                End If
            Next

            ' Diagnoses are matched only after the month's visits are in ctx.Forms, because each
            ' one must find its visit there.
            If NotSangbyung OrElse Not TableExists(db, "js" & ym) Then Continue For
            Dim sks = ParamRows("SELECT * FROM " & db & ".js" & ym & " WHERE js_saup = @Saup AND js_chart = @Chart AND js_ymd >= @Symd AND js_ymd <= @Eymd ORDER BY js_ymd, js_dup", param)
            For Each dr As DataRow In sks.Rows
                Dim sk As New emrSkRecord With {.Chart = PatientRecord.Chart, .Ymd = dr!js_ymd, .Weibgu = dr!js_weibgu, .Yuhyung = dr!js_yuhyung, .Jinchal = dr!js_jinchal,
                    .skCode = Trim(dr!js_skcode), .Ju = Trim(dr!js_etc1), .skName = Trim(dr!js_etc4), .Part = Trim(dr!js_part), .Kwamok = Trim(dr!js_kwamok),
                    .Sanghae = Trim(dr!js_sanghae), .vCode = Trim(dr!js_specialcode)}
                Dim m As New SkFormMatcher(Nothing) With {.Record = sk}
                ' With byDoctor true for the ward type, MatchesFullKey is used; otherwise
                ' MatchesKey is used. FindIndex returns the first matching form, or -1, in which
                ' case the diagnosis is dropped.
                Dim i = If(byDoctor(sk.Weibgu), ctx.Forms.FindIndex(AddressOf m.MatchesFullKey), ctx.Forms.FindIndex(AddressOf m.MatchesKey))
                ' The first diagnosis of a visit (lowest js_dup) is its main one.
                If i < 0 OrElse (OnlyJuSangbyung AndAlso ctx.Forms(i).ListesR.Count > 0) Then Continue For
                ' Seq numbers diagnoses from 1 within each visit, in js_dup order. Under
                ' OnlyJuSangbyung it is always "1".
                sk.Seq = CStr(ctx.Forms(i).ListesR.Count + 1)
                ' A blank stored name is looked up from the code and the visit day.
                If sk.skName = "" Then sk.skName = skNameSeek(sk.skCode, sk.Ymd, Hanbang)
                sk.kwamokName = ktMyungSeek("16" & sk.Kwamok)
                ctx.Forms(i).ListesR.Add(sk)
            Next
        Next
        ' With no visits, nothing is drawn and a passed control keeps its current sheet.
        If ctx.Forms.Count = 0 Then Return False

        ' With no control given, the record is built on its own control and printed.
        Dim NewPrint As Boolean = sprObj Is Nothing
        ' A passed control gets its active sheet replaced, so its earlier output is gone before
        ' the header and forms are drawn.
        If NewPrint Then SpreadMake(sprObj) Else ReplaceActiveSheet(sprObj)

        jinryoFormHeaderDisplay(sprObj, Hanbang, NotJujung)
        For Each f In ctx.Forms
            ' This is checked before each form, so drawing stops with False once the control is
            ' closed, and later forms are not drawn.
            If sprObj Is Nothing OrElse sprObj.IsDisposed Then Return False
            ' The write time is requested only for forms that actually have one.
            jinryoFormDisplay_sub(sprObj, f, Hanbang, ShowWriteDate AndAlso Trim(f.writeDate) <> "")
        Next

        ' Only a control built here is printed; a passed one is left as drawn.
        If NewPrint Then SpreadPrint(sprObj)
        Return True
    End Function

    ''' <summary>
    ''' Puts a blank 50-column sheet in place of the active one, under the old sheet's name, tag
    ''' and header visibility, so anything that finds the sheet by those values still works.
    ''' </summary>
    Private Shared Sub ReplaceActiveSheet(sprObj As FpSpread)
        ' The new sheet copies the old sheet's name, tag and header visibility, but none of its
        ' rows, spans or column settings.
        Dim sv As New SheetView With {.ColumnCount = 50, .SheetName = sprObj.ActiveSheet.SheetName, .Tag = sprObj.ActiveSheet.Tag,
            .RowHeaderVisible = sprObj.ActiveSheet.RowHeaderVisible, .ColumnHeaderVisible = sprObj.ActiveSheet.ColumnHeaderVisible}
        sv.Columns(0, 49).Width = 20
        ' The new sheet is added rather than inserted at the old position, then made active,
        ' because all drawing writes to ActiveSheet.
        sprObj.Sheets.Remove(sprObj.ActiveSheet)
        sprObj.Sheets.Add(sv)
        sprObj.ActiveSheet = sv
    End Sub

    ''' <summary>
    ''' The visit's own order lines from the month's jy table, in jy_dup order. The settings panel
    ''' leaves out 미청구 lines (jy_michunggu "1"), 묶음 lines (jy_mcodegubun "M") and, by Trust,
    ''' 위탁 lines (jy_sutakchk "1": "1" without them, "2" only them); NotChamgo drops the notes.
    ''' </summary>
    Private Function JinryoOrders(db As String, ym As String, Saup As String, f As EMRJinryoForm, byDoctor As Boolean, Hanbang As Boolean,
                                  NotMichunggu As Boolean, NotMukum As Boolean, NotChamgo As Boolean, Trust As String) As List(Of emrJinryoRecord)
        ' A missing jy table gives an empty list, never Nothing, so callers can read Count
        ' directly.
        Dim orders As New List(Of emrJinryoRecord)
        If Not TableExists(db, "jy" & ym) Then Return orders
        ' Rows match the full visit key and exclude deleted lines. Trust "1" drops 위탁 lines, "2"
        ' keeps only them, and any other value applies no 위탁 clause.
        Dim sql = "SELECT * FROM " & db & ".jy" & ym & " WHERE jy_saup = @Saup AND jy_chart = @Chart AND jy_ymd = @Ymd AND jy_weibgu = @Weibgu AND jy_yuhyung = @Yuhyung AND jy_dc <> '1'" &
            If(byDoctor, " AND jy_jinchal = @Jinchal", "") & If(NotMichunggu, " AND jy_michunggu <> '1'", "") & If(NotMukum, " AND jy_mcodegubun <> 'M'", "") &
            If(Trust = "1", " AND jy_sutakchk <> '1'", If(Trust = "2", " AND jy_sutakchk = '1'", "")) & " ORDER BY jy_dup, jy_auto"
        For Each dr As DataRow In ParamRows(sql, New With {Key .Saup = Saup, Key .Chart = f.Chart, Key .Ymd = f.Ymd, Key .Weibgu = f.Weibgu, Key .Yuhyung = f.Yuhyung, Key .Jinchal = f.Jinchal}).Rows
            ' Seq is the 1-based position in jy_dup, jy_auto order. Under NotChamgo the note is
            ' emptied here, so the caller makes no note record from it.
            Dim o As New emrJinryoRecord With {.jyAuto = dr!jy_auto, .Seq = orders.Count + 1, .ysCode = Trim(dr!jy_yscode), .ysName = Trim(dr!jy_myung), .Gu = Trim(dr!jy_gu),
                .Wecode = Trim(dr!jy_wecode), .Ilto = dr!jy_ilto, .Haesu = dr!jy_haesu, .Chongto = dr!jy_chongto, .Yongbup = Trim(dr!jy_yongbup), .chamgo = If(NotChamgo, "", Trim(dr!jy_chamgo)),
                .er = Trim(dr!jy_er), .gubun = Trim(dr!jy_gubun), .hCode = Trim(dr!jy_hcode), .mCode = Trim(dr!jy_mcode),
                .hyCode1 = Trim(dr!jy_hycode1), .hyCode2 = Trim(dr!jy_hycode2), .hyCode3 = Trim(dr!jy_hycode3)}
            o.yCode = yCodeSeek(o.ysCode, f.Ymd, Hanbang)
            o.yongbupName = YongBupBrNameSeek(o.hCode, o.Yongbup)
            ' Blank 혈자리 codes are not looked up and stay blank.
            o.hyName1 = If(o.hyCode1 = "", "", hyNameSeek(o.hyCode1))
            o.hyName2 = If(o.hyCode2 = "", "", hyNameSeek(o.hyCode2))
            o.hyName3 = If(o.hyCode3 = "", "", hyNameSeek(o.hyCode3))
            ' Only non-blank names are joined. Names A, blank, C give "A,C", and three blanks give
            ' an empty string.
            o.hyNames = String.Join(",", {o.hyName1, o.hyName2, o.hyName3}.Where(Function(n) n <> ""))
            orders.Add(o)
        Next
        Return orders
    End Function

    ''' <summary>
    ''' Runs one SELECT with the public properties of param as @-parameters.
    ''' </summary>
    Private Shared Function ParamRows(sql As String, param As Object) As DataTable
        Dim dt As New DataTable
        Using cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, DbConnection)
            ' Each property becomes a parameter named @ plus its name, so .Saup binds @Saup.
            ' Database and table names are concatenated into the SQL text and are not bound.
            For Each p In param.GetType().GetProperties()
                cmd.Parameters.AddWithValue("@" & p.Name, p.GetValue(param, Nothing))
            Next
            ' The reader is read fully into the DataTable and closed, so the returned rows stay
            ' usable after the command is disposed.
            Using rd = cmd.ExecuteReader()
                dt.Load(rd)
            End Using
        End Using
        Return dt
    End Function
End Class
