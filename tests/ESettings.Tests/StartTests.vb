Imports Microsoft.Win32

''' <summary>
''' The start: on a fresh registry the main form loads, creates HKCU\eSettings+ with its Default
''' profile, sets the language and shows its menus.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub FreshRegistryStartShowsTheMenusInItalian()
        Registry.CurrentUser.DeleteSubKeyTree("eSettings+", False)
        Dim f As eSettings = ESettings_.My.MyProject.Forms.eSettings
        f.Show()
        Application.DoEvents()
        Try
            Dim key = Registry.CurrentUser.OpenSubKey("eSettings+")
            Assert.Equal("Default", key.GetValue("Default"))
            Assert.NotNull(key.OpenSubKey("Default"))
            Assert.Equal("Italiano", s_Lingua)
            Assert.True(f.MenuStrip1_File.Visible)
            Assert.Equal("Strumenti", f.MenuStrip1_Strumenti.Text)
        Finally
            f.Close()
        End Try
    End Sub

End Class
