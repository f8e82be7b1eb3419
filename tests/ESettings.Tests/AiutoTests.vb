''' <summary>Aiuto > Note versione shows the readme.txt shipped beside the program; Aiuto > Info its name and
''' version; Aiuto > Guida says that the guide is not there.</summary>
<Collection("Programma")>
Public Class AiutoTests

    <Fact>
    Public Sub NoteVersioneShowsTheShippedReadmeAndInfoTheVersion()
        Dim f = Programma.Principale
        Dim note As String = Nothing, info As String = Nothing
        Using d As New Dialogs
            d.Answer(Of frmNoteVersione)(Sub(n)
                                             note = n.rtbInfocorpo.Text
                                             n.btChiudi.PerformClick()
                                         End Sub)
            d.Answer(Of frmInfo)(Sub(i)
                                     info = i.lblInfo.Text
                                     i.btChiudi.PerformClick()
                                 End Sub)
            Menu(f.MenuStrip1_Help, f.MenuStrip1_Help_NoteVersione)
            Menu(f.MenuStrip1_Help, f.MenuStrip1_Help_Info)
            d.Messages(False)
            Menu(f.MenuStrip1_Help, f.MenuStrip1_Help_Guida)
            Assert.Equal({msg042}, d.Texts)
        End Using
        Assert.StartsWith("ESettings 2.0.0.0 - release notes", note)
        ' The version line is the one the main window shows (the entry assembly's: under the test
        ' runner, the runner's).
        Assert.EndsWith(vbLf & f.lblversione.Text, info)
    End Sub

End Class
