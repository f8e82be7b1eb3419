Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Configura > Profili: the profiles of HKCU\eSettings+ listed, added, edited, made default,
''' deleted and written back by Chiudi, which also sets the program's language; a Spark profile's
''' tuner setting read from a sat.xml through frmCaricaPref.
''' </summary>
<Collection("Programma")>
Public Class ProfiliTests

    ''' <summary>
    ''' Round trip through the profile window: the first answer edits and closes it with Chiudi, the
    ''' second reopens it to see what Chiudi wrote.
    ''' </summary>
    <Fact>
    Public Sub AddEditDefaultDeleteAndChiudiRewritesTheRegistry()
        ' Principale is reached before any registry write, because its first use deletes
        ' HKCU\eSettings+ and shows the main form.
        Dim f = Programma.Principale
        RegistroNuovo()
        Try
            ' The folder File > Leggi da file remembered.
            Registry.CurrentUser.OpenSubKey("eSettings+", True).SetValue("Filepath", "/srv/e2")
            Dim elenco As New List(Of String)
            Dim rosso As Boolean
            Using d As New Dialogs
                ' Registered before the menu click below that opens frmConfigura.
                d.Answer(Of frmConfigura)(
                    Sub(c)
                        ' The start's registry lists only "default", the first element expected in
                        ' elenco.
                        elenco.AddRange(From i As ListViewItem In c.olvProfili.Items Select i.Text)
                        c.cmsiProfilo_Aggiungi.PerformClick()
                        ' After Aggiungi the new profile is at index 1, behind the start's Default
                        ' at index 0.
                        c.olvProfili.SelectedIndex = 1
                        Dim griglia = c.olvProfiliSetting
                        ModificaCella(griglia, 0, Sub(t) t.Text = "Box2")
                        ModificaCella(griglia, 1, Sub(t) t.Text = "admin")
                        ModificaCella(griglia, 3, Sub(t) t.Text = "127.0.0.1")
                        ' Row 14's combo set to index 1 is the edit behind the asserted Lingua
                        ' "English" and the "Tools" menu text.
                        ModificaCella(griglia, 14, Sub(t) DirectCast(t, ComboBox).SelectedIndex = 1)
                        c.btSalva.PerformClick()
                        c.olvProfili.SelectedIndex = 1
                        ' Box2 becomes default before Default, at index 0, is deleted, so only
                        ' box2 is left.
                        c.cmsiProfilo_Default.PerformClick()
                        c.olvProfili.SelectedIndex = 0
                        c.cmsiProfilo_Cancella.PerformClick()
                        c.btChiudi.PerformClick()
                    End Sub)
                Menu(f.MenuStrip1_Configura, f.MenuStrip1_Configura_Profili)
                d.Answer(Of frmConfigura)(
                    Sub(c)
                        elenco.AddRange(From i As ListViewItem In c.olvProfili.Items Select i.Text)
                        ' The profile listed first in red is the one made default.
                        rosso = c.olvProfili.Items(0).ForeColor = Color.Red
                        c.bt_close.PerformClick()
                    End Sub)
                Menu(f.MenuStrip1_Configura, f.MenuStrip1_Configura_Profili)
            End Using

            Dim chiave = Registry.CurrentUser.OpenSubKey("eSettings+")
            Assert.Equal({"box2"}, chiave.GetSubKeyNames)
            Assert.Equal("Box2", chiave.GetValue("Default"))
            Assert.Equal("English", chiave.GetValue("Lingua"))
            ' Filepath set before the window opened is still there after Chiudi rewrote the key.
            Assert.Equal("/srv/e2", chiave.GetValue("Filepath"))
            Dim profilo = chiave.OpenSubKey("Box2")
            Assert.Equal("admin", profilo.GetValue("User"))
            Assert.Equal("127.0.0.1", profilo.GetValue("Indirizzo"))
            Assert.Equal("Tools", f.MenuStrip1_Strumenti.Text)
            ' Listed first: the start's profile; then, opened again: the saved one, shown as default.
            Assert.Equal({"default", "box2"}, elenco)
            Assert.True(rosso)
        Finally
            ' The registry is reset even on failure, so the next test of the collection starts
            ' from the same key.
            RegistroNuovo()
        End Try
    End Sub

    <Fact>
    Public Sub SparkTunerSettingIsReadFromSatXml()
        ' A fresh folder per run, removed in Finally.
        Dim cartella = Path.Combine(Path.GetTempPath(), "esettings-spark-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(cartella)
        File.WriteAllText(Path.Combine(cartella, "tv_prog.xml"), "<?xml version=""1.0"" encoding=""UTF-8""?><programs />")
        ' Expected impostDecoder traced from here: tuner_num 2, longitude 12, latitude 45,
        ' tuner_type_idex 1, then lnb through unicable_sat and their _2 twins, joined by ";";
        ' sat_key, name, the sat's longitude and sat_type are not in it.
        File.WriteAllText(Path.Combine(cartella, "sat.xml"),
            "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbLf &
            "<satellites progdb_version=""2.0.54"" tuner_num=""2"" longitude=""12"" latitude=""45"">" & vbLf &
            "<sat sat_key=""1"" name=""Hot Bird 13E"" longitude=""130"" sat_type=""S2"" tuner_type_idex=""1"" lnb=""Uni.(9750/10600)"" k22=""OFF"" v12=""OFF"" diseqc1.0=""LNB1"" diseqc1.1=""OFF"" power=""13/18"" motor=""OFF"" UserFreq=""9750"" unicable_channel=""0"" unicable_freq=""0"" unicable_sat=""0"" lnb_2=""Uni.(9750/10600)"" k22_2=""OFF"" v12_2=""OFF"" diseqc1.0_2=""OFF"" diseqc1.1_2=""OFF"" power_2=""13/18"" motor_2=""OFF"" UserFreq_2=""9750"" unicable_channel_2=""0"" unicable_freq_2=""0"" unicable_sat_2=""0"" />" & vbLf &
            "</satellites>")
        Dim f = Programma.Principale
        RegistroNuovo()
        Try
            Using d As New Dialogs
                d.Messages(False)
                ScegliCartella(d, cartella, SettingType.Spark)
                ' Each step that opens a dialog runs after the answer returns, so the next dialog
                ' is answered too.
                d.Answer(Of frmCaricaPref)(Sub(p) p.BeginInvoke(Sub() p.btSalva.PerformClick()))
                ' BeginInvoke defers the steps until the dialog's own message loop runs, so they
                ' act on a dialog already shown.
                d.Answer(Of frmConfigura)(
                    Sub(c) c.BeginInvoke(
                        Sub()
                            Dim griglia = c.olvProfiliSetting
                            ModificaCella(griglia, 13, Sub(t) DirectCast(t, ComboBox).SelectedIndex = SettingType.Spark)
                            ' Row 12 is given nothing: its editor is only opened and then ended by
                            ' the second click.
                            ModificaCella(griglia, 12, Sub(t) Return)
                            ' Clic raises idle first, as the program does after a dialog opened
                            ' from this one has closed.
                            Clic(c.btSalva)
                            c.btChiudi.PerformClick()
                        End Sub))
                Menu(f.MenuStrip1_Configura, f.MenuStrip1_Configura_Profili)
                ' msg047 must be among the message texts the Dialogs instance gathered during the
                ' run.
                Assert.Contains(msg047, d.Texts)
            End Using
            Dim profilo = Registry.CurrentUser.OpenSubKey("eSettings+\Default")
            ' The Default profile now has the Spark setting type picked in row 13.
            Assert.Equal(SettingType.Spark, CInt(profilo.GetValue("CodSettings")))
            Assert.Equal("2;12;45;1;Uni.(9750/10600);OFF;OFF;LNB1;OFF;13/18;OFF;9750;0;0;0;Uni.(9750/10600);OFF;OFF;OFF;OFF;13/18;OFF;9750;0;0;0",
                         profilo.GetValue("impostDecoder"))
        Finally
            RegistroNuovo()
            ' The temporary folder is deleted only after the registry is reset.
            Directory.Delete(cartella, True)
        End Try
    End Sub

End Class
