' Stand-in for the two shell32.dll calls of the FTP editor (SHGetFileInfo, ShellExecuteExW), which
' do not exist here. The callers' structures are private to their form, so both calls are generic
' over the structure and reach its fields by name.
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms

Namespace Global.Shell32

    Public Module ShellApi

        Private ReadOnly blankIcon As Icon = Icon.FromHandle(New Bitmap(16, 16).GetHicon())

        ''' <summary>Puts the handle of a blank 16x16 icon in psfi.hIcon, whatever the file.</summary>
        Public Function SHGetFileInfo(Of T As Structure)(pszPath As String, dwFileAttributes As Integer, ByRef psfi As T, cbFileInfo As Integer, uFlags As Integer) As IntPtr
            ' ValueType, not Object: VB would copy an Object-typed box before SetValue.
            Dim boxed As ValueType = psfi
            GetType(T).GetField("hIcon").SetValue(boxed, blankIcon.Handle)
            psfi = DirectCast(boxed, T)
            Return New IntPtr(1)
        End Function

        ''' <summary>
        ''' Only the verb "properties": shows the name, size, dates and attributes of lpFile in a
        ''' message box. False for any other verb or a path that does not exist.
        ''' </summary>
        Public Function ShellExecuteExW(Of T As Structure)(ByRef lpExecInfo As T) As Boolean
            Dim verb = CStr(GetType(T).GetField("lpVerb").GetValue(lpExecInfo))
            Dim path = CStr(GetType(T).GetField("lpFile").GetValue(lpExecInfo))
            If verb <> "properties" Then Return False
            Dim info As FileSystemInfo
            If Directory.Exists(path) Then
                info = New DirectoryInfo(path)
            ElseIf File.Exists(path) Then
                info = New FileInfo(path)
            Else
                Return False
            End If
            Dim text = info.Name & vbCrLf &
                If(TypeOf info Is FileInfo, DirectCast(info, FileInfo).Length.ToString("N0") & " bytes" & vbCrLf, "") &
                "Created: " & info.CreationTime.ToString & vbCrLf &
                "Modified: " & info.LastWriteTime.ToString & vbCrLf &
                "Accessed: " & info.LastAccessTime.ToString & vbCrLf &
                "Attributes: " & info.Attributes.ToString
            MessageBox.Show(text, "Properties")
            Return True
        End Function

    End Module

End Namespace
