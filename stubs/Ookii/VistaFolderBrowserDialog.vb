' Stand-in for Ookii.Dialogs.Wpf (VistaFolderBrowserDialog): written from the callers in src/;
' not the vendor's code. It shows Windows Forms' folder dialog.

Namespace Ookii.Dialogs.Wpf

    Public Class VistaFolderBrowserDialog
        Public Property SelectedPath As String = ""

        ''' <summary>True when a folder was chosen (SelectedPath then holds it).</summary>
        Public Function ShowDialog() As Boolean?
            Using dialog As New FolderBrowserDialog With {.SelectedPath = SelectedPath}
                If dialog.ShowDialog() <> DialogResult.OK Then Return False
                SelectedPath = dialog.SelectedPath
                Return True
            End Using
        End Function
    End Class

End Namespace
