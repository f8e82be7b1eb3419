''' <summary>
''' The web jobs from the program's start, through its own proxy setting to the Receiver stand-in
''' serving data/web/&lt;host&gt;/: import from the web sites, the PID update during a save, the
''' update check.
''' </summary>
Public Class WebTests

    ''' <summary>The program's start; InizializzaDati's table of CA systems is filled once a process.</summary>
    Private Shared Function Avvia() As eSettings
        codif.Clear()
        Dim f As eSettings = ESettings_.My.MyProject.Forms.eSettings
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Strumenti > Importa: ticks Hot Bird 13.0E and Astra 19.2E among the satellites of 00000.cfg,
    ''' downloads from the site chosen, applies. Gives the satellites offered and the TV total shown.
    ''' </summary>
    Private Shared Function Importa(f As eSettings, d As Dialogs, sito As Func(Of frmImportInternet, RadioButton)) As Integer()
        Dim offerti As Integer, tv As Integer
        d.Answer(Of frmImportInternet)(
            Sub(imp)
                offerti = imp.olvListaServizi.Items.Count
                For Each sat As FileImport In imp.olvListaServizi.Objects
                    If sat.position = "130" OrElse sat.position = "192" Then imp.olvListaServizi.CheckObject(sat)
                Next
                sito(imp).Checked = True
                imp.btDownload.PerformClick()
                tv = imp.lblTotTv.Text
                imp.btApplica.PerformClick()
            End Sub)
        f.MenuStrip1_Strumenti.PerformClick()
        f.MenuStrip1_Strumenti_Import.PerformClick()
        Return {offerti, tv}
    End Function

    <Fact>
    Public Sub ImportFromKingOfSatReplacesTheLists()
        Using s As New StandIns("web"), d As New Dialogs
            s.SetProxy()
            Dim f = Avvia()
            Try
                Assert.Equal({6, 4}, Importa(f, d, Function(imp) imp.optKing))
                Assert.Contains("GET http://fr.kingofsat.net/pos-13E.php", s.Log())
                Assert.Equal(3, tb_ListaSatelliti.Count)
                Assert.Equal(6, f.OlvListaCanali.Items.Count)
                ' HD TV counts as TV, data as data.
                Assert.Equal({"4", "1", "1"}, {f.tss_Tot_Canali_TV.Text, f.tss_Tot_Canali_Radio.Text, f.tss_Tot_Canali_Dati.Text})
                Dim rai4 = tb_ListaCanaliGenerali.Single(Function(c) c.SID = 12003)
                Assert.Equal({"5201;5202;", "ITA;ENG;", "MPEG2;AC3;"}, {rai4.Audio_pid, rai4.Audio_Lang, rai4.Audio_type})
                Assert.Equal({5200, 5210, 5200}, {rai4.VPID, rai4.PMTPID, rai4.PCRPID})
                Assert.Equal("0x0900", tb_ListaCanaliGenerali.Single(Function(c) c.SID = 12004).decodifica)
            Finally
                f.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ImportFromSatChartReplacesTheLists()
        Using s As New StandIns("web"), d As New Dialogs
            s.SetProxy()
            Dim f = Avvia()
            Try
                Assert.Equal({6, 3}, Importa(f, d, Function(imp) imp.optSatChart))
                Assert.Contains("GET http://www.satchart.eu/19.2E.html", s.Log())
                Assert.Equal(3, tb_ListaSatelliti.Count)
                Assert.Equal(5, f.OlvListaCanali.Items.Count)
                Assert.Equal({"3", "1", "1"}, {f.tss_Tot_Canali_TV.Text, f.tss_Tot_Canali_Radio.Text, f.tss_Tot_Canali_Dati.Text})
                Dim erste = tb_ListaCanaliGenerali.Single(Function(c) c.SID = 10301)
                Assert.Equal({"5102;5106;", "DEU;MIS;", "MPEG;AC3;"}, {erste.Audio_pid, erste.Audio_Lang, erste.Audio_type})
                Assert.Equal({5101, 5100, 5101, 11494000}, {erste.VPID, erste.PMTPID, erste.PCRPID, erste.frequency})
            Finally
                f.Close()
            End Try
        End Using
    End Sub

End Class
