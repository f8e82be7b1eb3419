Imports Microsoft.Win32

''' <summary>
''' The start: on a fresh registry the main form loads, creates HKCU\eSettings+ with its Default
''' profile, sets the language and shows its menus.
''' </summary>
<Collection("Programma")>
Public Class StartTests

    <Fact>
    Public Sub FreshRegistryStartShowsTheMenusInItalian()
        Dim f = Programma.Principale
        Dim key = Registry.CurrentUser.OpenSubKey("eSettings+")
        Assert.Equal("Default", key.GetValue("Default"))
        Assert.NotNull(key.OpenSubKey("Default"))
        Assert.Equal("Italiano", s_Lingua)
        Assert.True(f.Visible)
        Assert.Equal("Strumenti", f.MenuStrip1_Strumenti.Text)
        Assert.Equal("Leggi da file", f.MenuStrip1_File_LeggiDaFile.Text)
    End Sub

End Class
