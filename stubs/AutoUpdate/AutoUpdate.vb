' Stand-in for the updater program that update.zip carries: frmAggiornaAppl extracts the zip to
' %TEMP%\eSettings+ and starts AutoUpdate.exe from there with the program's folder as argument.
' This copies every other file of its own folder (subfolders too) into that folder and appends a
' line to AutoUpdate.log beside itself. It is built on its own and put into update.zip.
Imports System.IO

Module AutoUpdate

    Sub Main(args As String())
        ' The caller does not quote the path, so a path with spaces arrives in pieces.
        Dim target = String.Join(" ", args)
        ' The caller starts it as ...\eSettings+\AutoUpdate.exe; Mono keeps the backslash in the
        ' location (and so gets BaseDirectory wrong), hence the folder is taken from the location.
        Dim self = Reflection.Assembly.GetEntryAssembly().Location.Replace("\"c, Path.DirectorySeparatorChar)
        Dim source = Path.GetDirectoryName(self)
        Dim copied = 0
        For Each file In Directory.GetFiles(source, "*", SearchOption.AllDirectories)
            If file = self OrElse Path.GetFileName(file) = "AutoUpdate.log" Then Continue For
            Dim dest = Path.Combine(target, file.Substring(source.Length + 1))
            Directory.CreateDirectory(Path.GetDirectoryName(dest))
            ' Deleting first leaves a running copy of the program intact on Linux.
            IO.File.Delete(dest)
            IO.File.Copy(file, dest)
            copied += 1
        Next
        IO.File.AppendAllText(Path.Combine(source, "AutoUpdate.log"), Now.ToString("s") & " copied " & copied & " files to " & target & Environment.NewLine)
    End Sub

End Module
