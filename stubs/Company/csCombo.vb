' Stand-in for the company library pelnodexModCommon (also named cspModCommon/rsModCommon): written from the callers in src/.
' This part: csCombo, items with a text and one or more values in a ComboBoxEx.
Imports DevComponents.DotNetBar.Controls

Namespace pelnodexModCommon

    Public Class csCombo

        ''' <summary>A combo item: the text shown and its values.</summary>
        Public Class Item
            Public Property Text As String
            Public Property Values As Object()

            Public Overrides Function ToString() As String
                Return Text
            End Function
        End Class

        ''' <summary>Adds an item with one value or several.</summary>
        Public Shared Sub ItemsAdd(combo As ComboBoxEx, text As String, value As Object)
            Dim values As Object() = If(TypeOf value Is Object(), DirectCast(value, Object()), New Object() {value})
            combo.Items.Add(New Item With {.Text = text, .Values = values})
        End Sub

        ''' <summary>Value number column of the selected item ("" when none); assigning selects the first item
        ''' whose value number column equals the value.</summary>
        Public Shared Property SelectedValue(combo As ComboBoxEx, Optional column As Integer = 0) As String
            Get
                Dim it = TryCast(combo.SelectedItem, Item)
                If it Is Nothing OrElse it.Values Is Nothing OrElse column >= it.Values.Length Then Return ""
                Return it.Values(column) & ""
            End Get
            Set(value As String)
                For i As Integer = 0 To combo.Items.Count - 1
                    Dim it = TryCast(combo.Items(i), Item)
                    If it IsNot Nothing AndAlso column < it.Values.Length AndAlso (it.Values(column) & "") = (value & "") Then
                        combo.SelectedIndex = i
                        Return
                    End If
                Next
            End Set
        End Property

    End Class

End Namespace
