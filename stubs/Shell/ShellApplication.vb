' Stand-in for the COM object "Shell.Application" (only BrowseForFolder and the Self.Path of its
' result). Mono's CreateObject finds it by its ProgId in any assembly of the program's folder.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Namespace Global.Shell32

    <ProgId("Shell.Application")>
    Public Class ShellApplication

        ''' <summary>Asks for a folder; Nothing if the dialog is cancelled.</summary>
        Public Function BrowseForFolder(hwnd As Integer, title As String, options As Integer, Optional rootFolder As Object = Nothing) As Object
            Using dialog As New FolderBrowserDialog With {.Description = title}
                If dialog.ShowDialog() <> DialogResult.OK Then Return Nothing
                Return New Folder(dialog.SelectedPath)
            End Using
        End Function

        Public Class Folder
            Public ReadOnly Property Self As FolderItem

            Public Sub New(path As String)
                Self = New FolderItem(path)
            End Sub
        End Class

        Public Class FolderItem
            Public ReadOnly Property Path As String

            Public Sub New(path As String)
                Me.Path = path
            End Sub
        End Class

    End Class

End Namespace
