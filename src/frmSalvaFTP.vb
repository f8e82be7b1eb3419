' Uploads the current channel settings to a satellite receiver picked from a registry profile,
' then restarts it. Profiles are subkeys under eSettings+ in the current user's registry; the
' combo box lists them, and prof is reopened whenever the selection changes. A click on Salva
' converts the shared channel tables into the receiver's format, writes the files into a fresh
' Temp folder, and checks the address. It then clears old files over FTP through
' CancellaFileDecoder, uploads the new ones, and sends a screen message and restart over Telnet.
' Each step logs through DisplayInfo, which pumps messages so the form keeps repainting while the
' handler runs on the UI thread.
Imports Microsoft.Win32

Public Class frmSalvaFTP

    Private currNode As String = Nothing
    Private wpath As String = ""
    ''' <summary>
    ''' Opened for writing when the form is constructed and shared by every handler. Profile names
    ''' are its subkeys, and the proxy settings are read straight from this root key rather than
    ''' from a profile, so one proxy serves all profiles.
    ''' </summary>
    Private regKey As Microsoft.Win32.RegistryKey = Registry.CurrentUser.OpenSubKey("eSettings+", True)
    ''' <summary>
    ''' Read-only key of the selected profile, holding address, credentials, ports, FTP mode and the
    ''' Dir1/Dir2 target folders. It stays Nothing when no profile exists.
    ''' </summary>
    Private prof As Microsoft.Win32.RegistryKey

    Private Sub frmCaricaFTP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Binding the array also makes the combo raise SelectedIndexChanged, so prof may already
        ' be set before the explicit selection below.
        Dim profilo() As String = regKey.GetSubKeyNames
        cbProfilo.DataSource = profilo
        ' Found ignoring case: Mono lists the profile subkeys in lower case.
        cbProfilo.SelectedIndex = cbProfilo.FindStringExact(regKey.GetValue("Default").ToString)

        ' With no profiles there is nothing to upload to, so Salva is disabled and prof is left
        ' unset.
        If profilo.Length = 0 Then
            Me.btSalva.Enabled = False
        Else
            prof = regKey.OpenSubKey(cbProfilo.SelectedItem)
        End If

    End Sub

    Private Sub cbProfilo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbProfilo.SelectedIndexChanged
        ' Opening the subkey again on each change keeps prof in step with the combo, so the upload
        ' reads the values of whatever profile is shown when Salva is clicked.
        prof = regKey.OpenSubKey(cbProfilo.SelectedItem)
    End Sub

    Public Sub DisplayInfo(ByVal testo As String)
        ' AppendText leaves the caret at the end, so ScrollToCaret brings the newest line into
        ' view. DoEvents lets the box repaint even though the caller is still busy on the UI
        ' thread.
        txtMessaggio.AppendText(testo & vbLf)
        txtMessaggio.ScrollToCaret()
        Application.DoEvents()

    End Sub


    Private Sub btChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btChiudi.Click
        Me.Cursor = Cursors.Default
        ' Differs from bt_close_Click only in the Tag value left on the form before it is
        ' disposed.
        Me.Tag = "OFF"
        Me.Dispose()
    End Sub

   
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Must follow InitializeComponent, because it writes to the labels and buttons that call
        ' creates.
        ImpostaLingua()
        Modulo_Generico.ImpostaFont(Me)
    End Sub

    Public Sub ImpostaLingua()

        ' With no language chosen, the designer's texts stay as they are.
        If Modulo_Generico.s_Lingua <> "" Then

            lblProfilo.Text = Modulo_Generico.CercaTraduzione("profilo", Modulo_Generico.s_Lingua)
            btSalva.Text = Modulo_Generico.CercaTraduzione("scrivi", Modulo_Generico.s_Lingua)
            btChiudi.Text = Modulo_Generico.CercaTraduzione("chiudi", Modulo_Generico.s_Lingua)
            lblTesto.Text = Modulo_Generico.CercaTraduzione("scrividecoder", Modulo_Generico.s_Lingua)

        End If

    End Sub


    Private Sub btSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalva.Click
        Dim myftp As ftp
        Dim myPingTest As PingTest
        Dim myTelnetClass As Telnet_Class


        ' The profile's CodSettings value is stored in the shared module and picks the branch
        ' below. A value matching none of the three SettingType cases ends the click with only the
        ' cursor reset.
        Modulo_Generico.s_Setting_Corrente = prof.GetValue("CodSettings")
       
        Me.Cursor = Cursors.WaitCursor
        Dim path As String = Application.StartupPath & "\Temp\"
        txtMessaggio.Clear()

        ' The upload loop sends every file found in this folder, so the folder is wiped and
        ' recreated to make sure only files written by this run are sent.
        If IO.Directory.Exists(path) Then
            IO.Directory.Delete(path, True)
        End If

        IO.Directory.CreateDirectory(path)

        myftp = New ftp

        ' Checked before any button is disabled, so an early return here only needs to restore the
        ' cursor.
        If Not myftp.ConnessioneInternet Then
            DisplayInfo(Modulo_Generico.msg024)

            Me.Cursor = Cursors.Default
            Exit Sub

        End If


        If Modulo_Generico.s_Setting_Corrente = SettingType.Enigma2_V4 Then

            '*****************************************************************************************
            '     COPPA V4 ENIGMA 2
            '*****************************************************************************************

            Modulo_Generico.PulisciTabelleBuffer()
            Me.Cursor = Cursors.WaitCursor
            ' DoEvents runs before each step so the new label text and bar position are painted
            ' before the blocking write starts.
            tsProgressBar1.Maximum = 5
            ' The buttons are disabled before the first DoEvents so a second click cannot start the
            ' handler again, nor Chiudi dispose the form, while it is running.
            btSalva.Enabled = False
            ' While disabled, Chiudi cannot dispose the form in the middle of the run. Each exit
            ' path below re-enables the buttons it needs.
            btChiudi.Enabled = False
            lblinfo.Text = "Covert to E2"
            tsProgressBar1.Increment(1)
            System.Windows.Forms.Application.DoEvents()
            ' Conversion runs first; each writer after it puts one file into path, and all of them
            ' are uploaded later.
            Modulo_Enigma2.Generic_to_E2("V4")

            lblinfo.Text = "WriteSatellite"
            tsProgressBar1.Increment(2)
            System.Windows.Forms.Application.DoEvents()
            Modulo_Enigma2.WriteSatellitesXML(path)

            lblinfo.Text = "WriteLameDB"
            tsProgressBar1.Increment(3)
            System.Windows.Forms.Application.DoEvents()
            Modulo_Enigma2.WriteLameDB("V4", path)

            lblinfo.Text = "WriteBlacklist"
            tsProgressBar1.Increment(4)
            System.Windows.Forms.Application.DoEvents()
            Modulo_Enigma2.WriteBlacklist(path)

            lblinfo.Text = "WriteBouquets"
            tsProgressBar1.Increment(5)
            System.Windows.Forms.Application.DoEvents()
            Modulo_Enigma2.WriteBouquets(path)


            myPingTest = New PingTest

            ' The address format is checked before any network traffic. On this failure and the
            ' ping failure below, only Chiudi is re-enabled, so the user can close the form but
            ' Salva stays disabled.
            If Not myPingTest.IsAddressValid(prof.GetValue("Indirizzo").ToString) Then
                DisplayInfo(Modulo_Generico.msg023)

                Me.Cursor = Cursors.Default
                btChiudi.Enabled = True
                Exit Sub

            End If

            If Not My.Computer.Network.Ping(prof.GetValue("Indirizzo").ToString) Then
                DisplayInfo(Modulo_Generico.msg022)

                Me.Cursor = Cursors.Default
                btChiudi.Enabled = True
                Exit Sub

            End If

            myftp = New ftp

            ' Registry values are converted in place: PortaFTP through CInt and FTPPassivo through
            ' CBool. The three proxy values come from the root key and are passed as returned, so
            ' a missing one arrives as Nothing.
            If myftp.OpenFTP(prof.GetValue("Indirizzo").ToString, prof.GetValue("User").ToString, _
                              prof.GetValue("Password").ToString, CInt(prof.GetValue("PortaFTP")), _
                              CBool(prof.GetValue("FTPPassivo")), _
                              regKey.GetValue("urlProxy"), regKey.GetValue("userProxy"), regKey.GetValue("passwordProxy")) Then
                DisplayInfo("open connection ok" & vbCrLf)
            Else
                DisplayInfo(myftp.Errore)
                myftp.CloseFTP()

                Me.Cursor = Cursors.Default
                btChiudi.Enabled = True
                Exit Sub

            End If

            ' isSystemOK inspects Dir2 on the open connection. When it fails, a modal warning is
            ' shown, the form is repainted after the dialog closes, and both buttons are
            ' re-enabled before the connection is closed.
            If Not myftp.isSystemOK(prof.GetValue("Dir2").ToString) Then
                Dim generica As frmMessageBox = New frmMessageBox("Display", messageIcon.Warning, Modulo_Generico.msg020)
                generica.ShowDialog()

                Me.Refresh()

                Me.Cursor = Cursors.Default

                btSalva.Enabled = True
                btChiudi.Enabled = True
                myftp.CloseFTP()
                Exit Sub
            End If


            ' Old files are cleared from Dir1 and then Dir2 before anything is uploaded. Code 0
            ' selects the Enigma2 name patterns in CancellaFileDecoder, and any failure stops the
            ' run before new files are sent.
            If CancellaFileDecoder(myftp, prof.GetValue("Dir1").ToString, 0) Then
                DisplayInfo("** files deleted in " & prof.GetValue("Dir1").ToString & " **")
            Else
                DisplayInfo(myftp.Errore & " in delete file")
                myftp.CloseFTP()

                Me.Cursor = Cursors.Default
                btSalva.Enabled = True
                btChiudi.Enabled = True
                Exit Sub
            End If

            If CancellaFileDecoder(myftp, prof.GetValue("Dir2").ToString, 0) Then
                DisplayInfo("** files deleted in " & prof.GetValue("Dir2").ToString & " **")
            Else
                DisplayInfo(myftp.Errore & " in delete file")
                myftp.CloseFTP()

                Me.Cursor = Cursors.Default
                btSalva.Enabled = True
                btChiudi.Enabled = True
                Exit Sub
            End If

            Dim dirInfo As New System.IO.DirectoryInfo(path)
            ' satellites.xml, compared ignoring case, goes to Dir1 and every other file to Dir2
            ' under its own name. The first failed transfer ends the run, and files already sent
            ' stay on the receiver.
            For Each file As System.IO.FileInfo In dirInfo.GetFiles
                If file.Name.ToLower = "satellites.xml" Then
                    If myftp.WriteFTP(file.FullName, prof.GetValue("Dir1").ToString & "/satellites.xml") Then
                        DisplayInfo("satellites.xml")
                    Else
                        DisplayInfo(myftp.Errore & " /satellites.xml")
                        myftp.CloseFTP()

                        Me.Cursor = Cursors.Default
                        btSalva.Enabled = True
                        btChiudi.Enabled = True
                        Exit Sub
                    End If
                Else
                    If myftp.WriteFTP(file.FullName, prof.GetValue("Dir2").ToString & "/" & file.Name) Then
                        DisplayInfo(file.Name)
                    Else
                        DisplayInfo(myftp.Errore & " /" & file.Name)
                        myftp.CloseFTP()

                        Me.Cursor = Cursors.Default
                        btSalva.Enabled = True
                        btChiudi.Enabled = True
                        Exit Sub
                    End If
                End If

            Next

            ' The FTP session is closed before Telnet is opened, so the two connections never
            ' overlap.
            myftp.CloseFTP()

            myTelnetClass = New Telnet_Class
            Dim str As String = ""

            ' The shared message is escaped in place for use in a URL. Example: "Reboot in 5 s."
            ' becomes "Reboot%20in%205%20s%2E". Because the escapes contain no plus, dot or space,
            ' running the click again leaves the stored text unchanged.
            Modulo_Generico.msg025 = Replace(Modulo_Generico.msg025, "+", "%2B")
            Modulo_Generico.msg025 = Replace(Modulo_Generico.msg025, ".", "%2E")
            Modulo_Generico.msg025 = Replace(Modulo_Generico.msg025, " ", "%20")

            ' Without a Telnet login the restart cannot be sent. The files are already on the
            ' receiver, so the log shows why and the form stays open.
            If Not myTelnetClass.Connect(prof.GetValue("Indirizzo").ToString, _
                                  prof.GetValue("PortaTelnet").ToString, prof.GetValue("User").ToString, _
                                  prof.GetValue("Password").ToString, str) Then
                DisplayInfo(str)
                myTelnetClass.Close()
                Me.Cursor = Cursors.Default
                btSalva.Enabled = True
                btChiudi.Enabled = True
                Exit Sub
            End If

            DisplayInfo("** restart decoder **")

            ' Chr(34) wraps the URL in double quotes so the receiver's shell does not treat each &
            ' as a command separator. The message is shown on the receiver's screen with a timeout
            ' of 5 seconds.
            myTelnetClass.TelnetWrite("wget -O /dev/null -q " + Chr(34) & "http://localhost/web/message?text=" & Modulo_Generico.msg025 & "&type=2&timeout=5" + Chr(34))
            ' Waits 6 seconds, longer than the 5-second message timeout, before the GUI process is
            ' killed.
            System.Threading.Thread.Sleep(6000)

            ' Whatever TelnetWrite returns for the kill command is copied into the log.
            DisplayInfo(myTelnetClass.TelnetWrite("killall -9 enigma2"))

            myTelnetClass.Close()

            Me.Cursor = Cursors.Default
            ' On success the form is disposed without setting Tag.
            Me.Dispose()

        ElseIf Modulo_Generico.s_Setting_Corrente = SettingType.Enigma2_V5 Then

            '*****************************************************************************************
            '     VUDUO V5 ENIGMA 2
            '*****************************************************************************************

            Modulo_Generico.PulisciTabelleBuffer()
            ' Same sequence as the V4 branch, with "V5" passed to the conversion and lamedb writer
            ' and 1 passed to CancellaFileDecoder.
            Me.Cursor = Cursors.WaitCursor
            tsProgressBar1.Maximum = 5
            btSalva.Enabled = False
            btChiudi.Enabled = False
            lblinfo.Text = "Covert to E2"
            tsProgressBar1.Increment(1)
            System.Windows.Forms.Application.DoEvents()
            Modulo_Enigma2.Generic_to_E2("V5")

            lblinfo.Text = "WriteSatellite"
            tsProgressBar1.Increment(2)
            System.Windows.Forms.Application.DoEvents()
            Modulo_Enigma2.WriteSatellitesXML(path)

            ' The label reads WriteLameDB5, but the same WriteLameDB method runs with "V5".
            lblinfo.Text = "WriteLameDB5"
            tsProgressBar1.Increment(3)
            System.Windows.Forms.Application.DoEvents()
            Modulo_Enigma2.WriteLameDB("V5", path)

            lblinfo.Text = "WriteBlacklist"
            tsProgressBar1.Increment(4)
            System.Windows.Forms.Application.DoEvents()
            Modulo_Enigma2.WriteBlacklist(path)

            lblinfo.Text = "WriteBouquets"
            tsProgressBar1.Increment(5)
            System.Windows.Forms.Application.DoEvents()
            Modulo_Enigma2.WriteBouquets(path)

            myPingTest = New PingTest

            If Not myPingTest.IsAddressValid(prof.GetValue("Indirizzo").ToString) Then
                DisplayInfo(Modulo_Generico.msg023)

                Me.Cursor = Cursors.Default
                btChiudi.Enabled = True
                Exit Sub

            End If

            If Not My.Computer.Network.Ping(prof.GetValue("Indirizzo").ToString) Then
                DisplayInfo(Modulo_Generico.msg022)

                Me.Cursor = Cursors.Default
                btChiudi.Enabled = True
                Exit Sub

            End If

            myftp = New ftp

            If myftp.OpenFTP(prof.GetValue("Indirizzo").ToString, prof.GetValue("User").ToString, _
                              prof.GetValue("Password").ToString, CInt(prof.GetValue("PortaFTP")), CBool(prof.GetValue("FTPPassivo")), _
                              regKey.GetValue("urlProxy"), regKey.GetValue("userProxy"), regKey.GetValue("passwordProxy")) Then
                DisplayInfo("open connection ok" & vbCrLf)
            Else
                DisplayInfo(myftp.Errore)
                myftp.CloseFTP()

                Me.Cursor = Cursors.Default
                btChiudi.Enabled = True
                Exit Sub

            End If

            If Not myftp.isSystemOK(prof.GetValue("Dir2").ToString) Then
                Dim generica As frmMessageBox = New frmMessageBox("Display", messageIcon.Warning, Modulo_Generico.msg020)
                generica.ShowDialog()

                Me.Refresh()

                Me.Cursor = Cursors.Default

                btSalva.Enabled = True
                btChiudi.Enabled = True
                myftp.CloseFTP()

                Exit Sub
            End If


            If CancellaFileDecoder(myftp, prof.GetValue("Dir1").ToString, 1) Then
                DisplayInfo("** files deleted in " & prof.GetValue("Dir1").ToString & " **")
            Else
                DisplayInfo(myftp.Errore & " in delete file")
                myftp.CloseFTP()

                Me.Cursor = Cursors.Default
                btSalva.Enabled = True
                btChiudi.Enabled = True
                Exit Sub
            End If

            If CancellaFileDecoder(myftp, prof.GetValue("Dir2").ToString, 1) Then
                DisplayInfo("** files deleted in " & prof.GetValue("Dir2").ToString & " **")
            Else
                DisplayInfo(myftp.Errore & " in delete file")
                myftp.CloseFTP()

                Me.Cursor = Cursors.Default
                btSalva.Enabled = True
                btChiudi.Enabled = True
                Exit Sub
            End If

            Dim dirInfo As New System.IO.DirectoryInfo(path)
            For Each file As System.IO.FileInfo In dirInfo.GetFiles
                If file.Name.ToLower = "satellites.xml" Then
                    If myftp.WriteFTP(file.FullName, prof.GetValue("Dir1").ToString & "/satellites.xml") Then
                        DisplayInfo("satellites.xml")
                    Else
                        DisplayInfo(myftp.Errore & " /satellites.xml")
                        myftp.CloseFTP()

                        Me.Cursor = Cursors.Default
                        btSalva.Enabled = True
                        btChiudi.Enabled = True
                        Exit Sub
                    End If
                Else
                    If myftp.WriteFTP(file.FullName, prof.GetValue("Dir2").ToString & "/" & file.Name) Then
                        DisplayInfo(file.Name)
                    Else
                        DisplayInfo(myftp.Errore & " /" & file.Name)
                        myftp.CloseFTP()

                        Me.Cursor = Cursors.Default
                        btSalva.Enabled = True
                        btChiudi.Enabled = True
                        Exit Sub
                    End If
                End If

            Next

            myftp.CloseFTP()

            myTelnetClass = New Telnet_Class
            Dim str As String = ""

            Modulo_Generico.msg025 = Replace(Modulo_Generico.msg025, "+", "%2B")
            Modulo_Generico.msg025 = Replace(Modulo_Generico.msg025, ".", "%2E")
            Modulo_Generico.msg025 = Replace(Modulo_Generico.msg025, " ", "%20")

            If Not myTelnetClass.Connect(prof.GetValue("Indirizzo").ToString, _
                                  prof.GetValue("PortaTelnet").ToString, prof.GetValue("User").ToString, _
                                  prof.GetValue("Password").ToString, str) Then
                DisplayInfo(str)
                myTelnetClass.Close()
                Me.Cursor = Cursors.Default
                btSalva.Enabled = True
                btChiudi.Enabled = True
                Exit Sub
            End If


            DisplayInfo("** restart decoder **")

            myTelnetClass.TelnetWrite("wget -O /dev/null -q " + Chr(34) & "http://localhost/web/message?text=" & Modulo_Generico.msg025 & "&type=2&timeout=5" + Chr(34))
            System.Threading.Thread.Sleep(6000)

            DisplayInfo(myTelnetClass.TelnetWrite("killall -9 enigma2"))

            myTelnetClass.Close()

            Me.Cursor = Cursors.Default
            Me.Dispose()

        ElseIf Modulo_Generico.s_Setting_Corrente = SettingType.NeutrinoAPI4 Then

            '*****************************************************************************************
            '     VUDUX4 NEUTRINO HD
            '*****************************************************************************************

            Modulo_Generico.PulisciTabelleBuffer()

            ' New lists built from the shared tables give the conversion separate working lists.
            ' The elements themselves are still shared objects.
            Modulo_Generico.w_tb_ListaCanaliGenerali = New List(Of ListaCanali)(Modulo_Generico.tb_ListaCanaliGenerali)
            Modulo_Generico.w_tb_ListaPreferiti = New List(Of ListaPreferiti)(Modulo_Generico.tb_ListaPreferiti)
            Modulo_Generico.w_tb_ListaSatelliti = New List(Of ListaSatelliti)(Modulo_Generico.tb_ListaSatelliti)

            Me.Cursor = Cursors.WaitCursor
            tsProgressBar1.Maximum = 5
            btSalva.Enabled = False
            btChiudi.Enabled = False

            lblinfo.Text = "Import PID"
            tsProgressBar1.Increment(2)
            System.Windows.Forms.Application.DoEvents()
            Dim myPID As frmAggiornaPID
            myPID = New frmAggiornaPID()
            ' ShowDialog is modal, so the conversion below starts only after the PID dialog has
            ' been closed.
            myPID.ShowDialog()

            System.Windows.Forms.Application.DoEvents()


            lblinfo.Text = "Covert to Neutrino API4"
            tsProgressBar1.Increment(1)
            System.Windows.Forms.Application.DoEvents()
            ' Unlike the Enigma2 branches, the conversion takes no version argument and is
            ' followed by six writers, one for each Neutrino file.
            Modulo_NeutrinoHD.Generic_to_NeutrinoHD()

            lblinfo.Text = "WriteServicesNeutrino"
            tsProgressBar1.Increment(2)
            System.Windows.Forms.Application.DoEvents()
            Modulo_NeutrinoHD.WriteServicesNeutrino(path)

            lblinfo.Text = "WriteUBouquetsNeutrino"
            tsProgressBar1.Increment(3)
            System.Windows.Forms.Application.DoEvents()
            Modulo_NeutrinoHD.WriteUBouquetsNeutrino(path)

            lblinfo.Text = "WriteBouquetsNeutrino"
            tsProgressBar1.Increment(4)
            System.Windows.Forms.Application.DoEvents()
            Modulo_NeutrinoHD.WriteBouquetsNeutrino(path)

            lblinfo.Text = "WriteSatellitesNeutrino"
            tsProgressBar1.Increment(5)
            System.Windows.Forms.Application.DoEvents()
            Modulo_NeutrinoHD.WriteSatellitesNeutrino(path)

            lblinfo.Text = "WriteTerrestrialNeutrino"
            tsProgressBar1.Increment(6)
            System.Windows.Forms.Application.DoEvents()
            Modulo_NeutrinoHD.WriteTerrestrialNeutrino(path)

            lblinfo.Text = "WriteWebTVNeutrino"
            tsProgressBar1.Increment(7)
            System.Windows.Forms.Application.DoEvents()
            Modulo_NeutrinoHD.WriteWebTVNeutrino(path)

            myPingTest = New PingTest

            If Not myPingTest.IsAddressValid(prof.GetValue("Indirizzo").ToString) Then
                DisplayInfo(Modulo_Generico.msg023)

                Me.Cursor = Cursors.Default
                btChiudi.Enabled = True
                Exit Sub

            End If

            If Not My.Computer.Network.Ping(prof.GetValue("Indirizzo").ToString) Then
                DisplayInfo(Modulo_Generico.msg022)

                Me.Cursor = Cursors.Default
                btChiudi.Enabled = True
                Exit Sub

            End If

            myftp = New ftp

            If myftp.OpenFTP(prof.GetValue("Indirizzo").ToString, prof.GetValue("User").ToString, _
                             prof.GetValue("Password").ToString, CInt(prof.GetValue("PortaFTP")), CBool(prof.GetValue("FTPPassivo")), _
                             regKey.GetValue("urlProxy"), regKey.GetValue("userProxy"), regKey.GetValue("passwordProxy")) Then
                DisplayInfo("open connection ok" & vbCrLf)
            Else
                DisplayInfo(myftp.Errore)
                myftp.CloseFTP()

                Me.Cursor = Cursors.Default
                btChiudi.Enabled = True
                Exit Sub

            End If

            If Not myftp.isSystemOK(prof.GetValue("Dir2").ToString) Then
                Dim generica As frmMessageBox = New frmMessageBox("Display", messageIcon.Warning, Modulo_Generico.msg020)
                generica.ShowDialog()

                Me.Refresh()

                Me.Cursor = Cursors.Default

                btSalva.Enabled = True
                btChiudi.Enabled = True
                myftp.CloseFTP()

                Exit Sub
            End If

            ' Code 5 selects the Neutrino name patterns in CancellaFileDecoder for both folders.
            If CancellaFileDecoder(myftp, prof.GetValue("Dir1").ToString, 5) Then
                DisplayInfo("** files deleted in " & prof.GetValue("Dir1").ToString & " **")
            Else
                DisplayInfo(myftp.Errore & " in delete file")
                myftp.CloseFTP()

                Me.Cursor = Cursors.Default
                btSalva.Enabled = True
                btChiudi.Enabled = True
                Exit Sub
            End If

            If CancellaFileDecoder(myftp, prof.GetValue("Dir2").ToString, 5) Then
                DisplayInfo("** files deleted in " & prof.GetValue("Dir2").ToString & " **")
            Else
                DisplayInfo(myftp.Errore & " in delete file")
                myftp.CloseFTP()

                Me.Cursor = Cursors.Default
                btSalva.Enabled = True
                btChiudi.Enabled = True
                Exit Sub
            End If

            Dim dirInfo As New System.IO.DirectoryInfo(path)
            For Each file As System.IO.FileInfo In dirInfo.GetFiles
                ' Routing is the reverse of the Enigma2 branches: bouquets.xml, ubouquets.xml and
                ' services.xml go to Dir2, and every other file goes to Dir1. Names are sent in
                ' lower case whatever case the writer used.
                If file.Name.ToLower = "bouquets.xml" Or file.Name.ToLower = "ubouquets.xml" Or file.Name.ToLower = "services.xml" Then
                    If myftp.WriteFTP(file.FullName, prof.GetValue("Dir2").ToString & "/" & file.Name.ToLower) Then
                        DisplayInfo(file.Name.ToLower)
                    Else
                        DisplayInfo(myftp.Errore & " /" & file.Name.ToLower)
                        myftp.CloseFTP()

                        Me.Cursor = Cursors.Default
                        btSalva.Enabled = True
                        btChiudi.Enabled = True
                        Exit Sub
                    End If
                Else
                    If myftp.WriteFTP(file.FullName, prof.GetValue("Dir1").ToString & "/" & file.Name.ToLower) Then
                        DisplayInfo(file.Name.ToLower)
                    Else
                        DisplayInfo(myftp.Errore & " /" & file.Name.ToLower)
                        myftp.CloseFTP()

                        Me.Cursor = Cursors.Default
                        btSalva.Enabled = True
                        btChiudi.Enabled = True
                        Exit Sub
                    End If
                End If

            Next

            myftp.CloseFTP()

            myTelnetClass = New Telnet_Class
            Dim str As String = ""

            Modulo_Generico.msg025 = Replace(Modulo_Generico.msg025, "+", "%2B")
            Modulo_Generico.msg025 = Replace(Modulo_Generico.msg025, ".", "%2E")
            Modulo_Generico.msg025 = Replace(Modulo_Generico.msg025, " ", "%20")

            If Not myTelnetClass.Connect(prof.GetValue("Indirizzo").ToString, _
                                  prof.GetValue("PortaTelnet").ToString, prof.GetValue("User").ToString, _
                                  prof.GetValue("Password").ToString, str) Then
                DisplayInfo(str)
                myTelnetClass.Close()
                Me.Cursor = Cursors.Default
                btSalva.Enabled = True
                btChiudi.Enabled = True
                Exit Sub
            End If


            DisplayInfo("** restart decoder **")

            ' Shows the escaped message as a popup through the receiver's local web control. The
            ' quotes keep the shell from splitting the URL.
            myTelnetClass.TelnetWrite("wget -q -O /dev/null " + Chr(34) & "http://localhost/control/message?popup=" & Modulo_Generico.msg025 + Chr(34))

            myTelnetClass.TelnetWrite("pzapit -c")

            ' The 4-second pause gives the popup and the preceding command time to run before the
            ' reboot.
            System.Threading.Thread.Sleep(4000)

            ' Reboots the whole receiver, where the Enigma2 branches only kill the GUI process.
            myTelnetClass.TelnetWrite("reboot")

            myTelnetClass.Close()

            Me.Cursor = Cursors.Default
            Me.Dispose()


        Else

            ' Any other setting type does nothing beyond resetting the cursor; the Temp folder has
            ' still been recreated, and the buttons were never disabled.
            Me.Cursor = Cursors.Default

        End If

    End Sub


    ''' <summary>
    ''' Lists the FTP directory and deletes the files whose lower-cased names match the patterns of
    ''' the chosen system. It returns False if the listing sets Errore or a delete fails; in the
    ''' delete case it closes the connection itself. Otherwise it returns True, also when nothing
    ''' matched.
    ''' </summary>
    Function CancellaFileDecoder(ByRef myftp As ftp, ByVal directory As String, ByVal tipoSistema As String) As Boolean
        Dim directoryFTP As List(Of String)
        Dim myString As String

        ' A non-empty Errore after the listing is read as failure, so the loop never runs on a
        ' partial or missing list.
        directoryFTP = myftp.GetDirectoryFtp(directory, "*.*")

        If myftp.Errore <> "" Then
            Return False
        End If

        For Each c As String In directoryFTP

            ' Matching uses a lower-cased copy, but the delete is sent with the name as listed, so
            ' the server gets the file's real case.
            myString = c.ToLower

            ' tipoSistema is a String, so the caller's integer arrives as text such as "0", and VB
            ' turns it back into a number for this comparison.
            If tipoSistema = 0 Then
                'VUDUO V4 ENIGMA2
                If myString = "satellites.xml" OrElse myString.StartsWith("lamedb") OrElse myString.StartsWith("whitelist") _
                    OrElse myString.StartsWith("blacklist") OrElse myString.StartsWith("userbouquet.") _
                     OrElse myString.StartsWith("bouquets.") OrElse myString.StartsWith("ubouquets.") Then
                    If myftp.DeleteFTP(c) Then
                        DisplayInfo("delete " & c.ToString)
                    Else
                        DisplayInfo(myftp.Errore & "  delete " & c.ToString)
                        myftp.CloseFTP()
                        Return False
                    End If
                End If

            End If

            ' Both tests are made for every entry, but a value can match only one of them.
            If tipoSistema = 5 Then
                'VUDUOX4 NEUTRINO HD1
                If myString = "satellites.xml" OrElse myString.StartsWith("services.") OrElse myString.StartsWith("bouquets.") _
                    OrElse myString.StartsWith("ubouquets.") OrElse myString.StartsWith("terrestrial.") OrElse myString.StartsWith("webtv.") Then
                    If myftp.DeleteFTP(c) Then
                        DisplayInfo("delete " & c.ToString)
                    Else
                        DisplayInfo(myftp.Errore & "  delete " & c.ToString)
                        myftp.CloseFTP()
                        Return False
                    End If
                End If
            End If

        Next


        Return True
    End Function

#Region "MoveForm"

    ''' <summary>
    ''' True only between a left press and a left release on lblTesto. MoveForm_MousePosition holds
    ''' the press point in the label's coordinates.
    ''' </summary>
    Public MoveForm As Boolean
    Public MoveForm_MousePosition As Point

    Public Sub MoveForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseDown
        If e.Button = MouseButtons.Left Then
            MoveForm = True
            ' NoMove2D marks the drag for as long as the button is held.
            Me.Cursor = Cursors.NoMove2D
            MoveForm_MousePosition = e.Location
        End If
    End Sub

    Public Sub MoveForm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseMove
        If MoveForm Then
            ' e.Location is relative to the label, which moves with the form, so the offset from
            ' the press point is the distance still to move. Example: a press at (10,5) and a move
            ' to (14,7) shift the form by (4,2), after which the pointer is again at (10,5) in the
            ' label.
            Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)
        End If
    End Sub

    Public Sub MoveForm_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseUp
        If e.Button = MouseButtons.Left Then
            MoveForm = False
            Me.Cursor = Cursors.Default
        End If
    End Sub
#End Region

    Private Sub frmSalvaFTP_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Draws a solid gray border around the client area on every repaint.
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub


    Private Sub bt_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_close.Click
        Me.Cursor = Cursors.Default
        ' Same as Chiudi, except that Tag is cleared instead of set to "OFF".
        Me.Tag = Nothing
        Me.Dispose()
    End Sub

    Private Sub frmbase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
End Class
