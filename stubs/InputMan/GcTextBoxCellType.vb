' Stand-in for GrapeCity InputMan for Spread (GcTextBoxCellType and its shortcut keys): written
' from the callers in src/; not the vendor's code. A text cell type of the FarPoint stand-in that
' keeps what callers set.

Imports System.Collections.Generic

Namespace GrapeCity.Win.Spread.InputMan.CellType

    Public Class ShortcutDictionaryEntry
        Friend ReadOnly Key As Keys
        Friend ReadOnly Action As String

        Public Sub New(key As Keys, action As String)
            Me.Key = key
            Me.Action = action
        End Sub
    End Class

    ''' <summary>Keys and the named actions they run in the cell's editor.</summary>
    Public Class ShortcutDictionary
        Private ReadOnly _actions As New Dictionary(Of Keys, String)

        Public Sub AddRange(entries As ShortcutDictionaryEntry())
            For Each entry In entries
                _actions(entry.Key) = entry.Action
            Next
        End Sub
    End Class

    Public Class GcTextBoxCellType
        Inherits FarPoint.Win.Spread.CellType.TextCellType

        Public Property BackgroundImage As FarPoint.Win.Picture
        Public Property ClearCollection As Boolean
        Public ReadOnly Property ShortcutKeys As New ShortcutDictionary
    End Class

End Namespace
