<Collection("Programma")>
Public Class TmpProbe
    <Fact>
    Public Sub Probe()
        Dim g As New eSettings
        Console.WriteLine("after init h=" & g.MenuStrip1_File.Height & " sub=" & g.MenuStrip1_File_LeggiDaFile.Height & " font=" & g.Font.ToString)
        Dim f = Programma.Principale
        Console.WriteLine("after load h=" & f.MenuStrip1_File.Height & " sub=" & f.MenuStrip1_File_LeggiDaFile.Height & " font=" & f.Font.ToString)
        g.Dispose()
    End Sub
End Class
