' Stand-in for the company library pelnodexControls (also named cspControls): txtChartH, written from the callers in src/.
Imports DevComponents.DotNetBar.Controls
Imports pelnodexModCommon
Imports pelnodexPlugins.RecordSheet

Namespace pelnodexControls

    ''' <summary>The chart-number box: Enter (or the search button) finds the patient in wj, shows the name and raises Set_ChartLoaded;
    ''' ButtonCustom clears it and raises ButtonCustomClick.</summary>
    Public Class txtChartH
        Inherits TextBoxX

        ''' <summary>A button inside the box. Symbol is a character of the icon font; one the system fonts lack shows the fallback text.</summary>
        Public Class ChartButton
            Friend ReadOnly Control As New Label With {.Dock = DockStyle.Right, .Width = 20, .Cursor = Cursors.Hand, .Visible = False,
                .TextAlign = ContentAlignment.MiddleCenter, .BackColor = SystemColors.Control}
            Private ReadOnly _fallback As String
            Private _symbol As String = ""

            Friend Sub New(fallback As String)
                _fallback = fallback
            End Sub

            Public Property Symbol As String
                Get
                    Return _symbol
                End Get
                Set(value As String)
                    _symbol = If(value, "")
                    Control.Text = If(_symbol <> "" AndAlso AscW(_symbol(0)) >= &HE000 AndAlso AscW(_symbol(0)) <= &HF8FF, _fallback, _symbol)
                End Set
            End Property

            Public Property Visible As Boolean
                Get
                    Return Control.Visible
                End Get
                Set(value As Boolean)
                    Control.Visible = value
                End Set
            End Property
        End Class

        Public Event Set_ChartLoaded(Chart As String)
        Public Event ButtonCustomClick(sender As Object, e As EventArgs)

        Public ReadOnly Property ButtonCustom As New ChartButton("×")
        Public ReadOnly Property ButtonCustom2 As New ChartButton("…")

        Private ReadOnly _nameLabel As New Label With {.Dock = DockStyle.Right, .AutoSize = True, .ForeColor = Color.DimGray, .TextAlign = ContentAlignment.MiddleRight}
        Private _chart As String = ""
        Private _setting As Boolean

        ''' <summary>True: the name follows the chart in the text; False: it shows at the right inside the box.</summary>
        Public Property ShowSuname As Boolean

        Public Sub New()
            Controls.AddRange({_nameLabel, ButtonCustom2.Control, ButtonCustom.Control})
            AddHandler ButtonCustom.Control.Click, Sub(s, e)
                                                       Text = ""
                                                       RaiseEvent ButtonCustomClick(Me, e)
                                                   End Sub
            AddHandler ButtonCustom2.Control.Click, Sub() SearchPatient()
        End Sub

        ''' <summary>The chart of the loaded patient, "" when none is loaded.</summary>
        Public Function GetChart() As String
            Return _chart
        End Function

        ''' <summary>Looks the chart up in wj; when found shows it with the name and raises Set_ChartLoaded.</summary>
        Public Sub ChartLoad(chart As String)
            chart = Trim(chart)
            Dim row = FirstRow($"SELECT wj_chart, wj_suname FROM {Tbl("wj")} WHERE wj_chart = @chart", "@chart", chart)
            If row Is Nothing Then
                MessageBox.Show($"차트번호 {chart} 환자가 없습니다.", "환자 조회", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim suname = Trim(row("wj_suname") & "")
            _setting = True
            Text = If(ShowSuname, $"{chart} {suname}", chart)
            _setting = False
            _chart = chart
            _nameLabel.Text = If(ShowSuname, "", suname)
            RaiseEvent Set_ChartLoaded(chart)
        End Sub

        ''' <summary>Editing the text drops the loaded patient.</summary>
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If Not _setting Then
                _chart = ""
                _nameLabel.Text = ""
            End If
            MyBase.OnTextChanged(e)
        End Sub

        ''' <summary>Enter loads a chart number (zero-padded to 8 digits) or searches a name.</summary>
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode <> Keys.Enter OrElse [ReadOnly] OrElse Trim(Text) = "" OrElse _chart <> "" Then Exit Sub
            If IsNumeric(Trim(Text)) Then
                ChartLoad(Strings.Right("00000000" & Trim(Text), 8))
            Else
                SearchPatient()
            End If
        End Sub

        Private Sub SearchPatient()
            If [ReadOnly] Then Exit Sub
            Dim result As String = ""
            Call New pelnodexSeek.clsSeek().InjukSearch(modCommon.WSREC, modCommon.DbConnection, "수진자명", result)
            If Trim(Strings.Left(result, 8)) <> "" Then ChartLoad(Trim(Strings.Left(result, 8)))
        End Sub

    End Class

End Namespace
