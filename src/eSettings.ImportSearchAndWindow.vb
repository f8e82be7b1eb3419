' Imports a bouquet export file (.dsc) into the in-memory channel, satellite and favourites lists,
' and runs the search, filter, drag, resize and window buttons of the main form. The import reads
' a header line and then one pipe-separated row per favourite entry. It reuses or creates a
' channel and a satellite for each row, then appends a favourite that points at that channel's id.
' The search buttons share the row cursor SerachRow so that each click continues from the last
' match. The three drag handlers share MoveForm and MoveForm_MousePosition, and WndProc turns
' points near the form edges into resize hit-test results.
Imports System.IO
Imports BrightIdeasSoftware

Partial Public Class eSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by MoveForm_MouseDown and cleared by MoveForm_MouseUp; while it is True,
    ''' MoveForm_MouseMove moves the form with the mouse.
    ''' </summary>
    Public MoveForm As Boolean
    ''' <summary>
    ''' Point where the left button went down, relative to the control that got the press; MouseMove
    ''' measures the drag from this point.
    ''' </summary>
    Public MoveForm_MousePosition As Point

    ''' <summary>
    ''' Hit-test codes that WndProc returns for WM_NCHITTEST so Windows treats the form's edges as
    ''' resize borders.
    ''' </summary>
    Const HTTOPLEFT As Integer = 13
    Const HTTOPRIGHT As Integer = 14
    Const HTBOTTOM As Integer = 15
    Const HTBOTTOMRIGHT As Integer = 17
    Const WM_NCHITTEST As Integer = &H84


    ''' <summary>
    ''' Each data row adds one favourite, so a file with N valid rows adds N entries to
    ''' tb_ListaPreferiti, plus any channels and satellites not already present.
    ''' </summary>
    Private Sub cmsListaBouquet_Importa_Click(sender As Object, e As EventArgs) Handles cmsListaBouquet_Importa.Click
        Dim casasua As New OpenFileDialog
        casasua.Filter = "eSettings+ import/export (*.dsc) |*.dsc;"
        If casasua.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            ' Processes pending window messages so the form can repaint after the dialog closes
            ' and before the file is read.
            Application.DoEvents()
            Dim nomefile As String = casasua.FileName
            Dim fread As StreamReader
            ' The reader is opened before the Try, so the Finally only ever closes a reader that
            ' actually opened.
            fread = My.Computer.FileSystem.OpenTextFileReader(nomefile)
            Try

                ' The header line's first ';'-separated field must be the export marker, or the
                ' import stops.
                Dim NomeFileBouquet As String() = Split(fread.ReadLine, ";")
                If NomeFileBouquet(0) <> "eSettings+ - bouquet export" Then
                    Dim frmeSetting_msg As New frmMessageBox("Display", messageIcon.Critical, msg034)
                    frmeSetting_msg.ShowDialog()
                    frmeSetting_msg.Dispose()
                    Me.Refresh()
                    ' Exit Sub inside the Try still runs the Finally, so the reader is closed on
                    ' this path too.
                    Exit Sub
                End If

                Dim ContaCanali As Integer = 0
                Dim ContaBouquet As Integer = 0
                Dim ContaPreferiti As Integer = 0
                Dim ContaSatellite As Integer = 0
                Dim OldSID As Integer = -1
                Dim zx, zy, aaa, zz As Integer

                zx = 0
                zy = 0
                aaa = 0
                zz = 0

                ' New channel ids continue after the highest existing id, e.g. existing ids 0..41
                ' give 42; an empty list starts at 0.
                If tb_ListaCanaliGenerali.Count > 0 Then ContaCanali = tb_ListaCanaliGenerali.Select(Function(tb) tb.id).Max + 1

                If tb_ListaPreferiti.Count > 0 Then ContaPreferiti = (tb_ListaPreferiti.Select(Function(tb) tb.IDPreferiti).Max + 1)
                ' ContaBouquet starts at the highest existing IDBouquet and not one past it,
                ' because the first row always increments it at the OldSID check; with a maximum
                ' of 4, the first imported bouquet gets 5.
                If tb_ListaPreferiti.Count > 0 Then ContaBouquet = (tb_ListaPreferiti.Select(Function(tb) tb.IDBouquet).Max + 0)
                If tb_ListaSatelliti.Count > 0 Then ContaSatellite = (tb_ListaSatelliti.Select(Function(tb) tb.id).Max + 1)


                '''''''''''''''''''''''
                Cursor = Cursors.WaitCursor

                ' Fields are assigned to typed properties through implicit conversion, so a
                ' non-numeric value in a numeric field throws and lands in the Catch. Rows added
                ' to the lists before that point stay in them.
                While fread.EndOfStream <> True
                    Dim spBouquet As String() = Split(fread.ReadLine, "|")
                    ' A blank or short line ends the import, e.g. a trailing empty line splits
                    ' into a single field.
                    If spBouquet.Length < 3 Then Exit While

                    ' Field 2 holds -1 when the row carries no channel. Such a row skips the
                    ' channel and satellite steps, and its favourite keeps -1 as idChannel.
                    If spBouquet(2) <> -1 Then
                        zx = spBouquet(3)
                        zy = spBouquet(16)
                        aaa = spBouquet(18)
                        zz = spBouquet(17)

                        ' An existing channel matches when all four of satellite position (field
                        ' 3), TID (16), NID (17) and SID (18) are equal.
                        Dim NumeroCanale As Integer = tb_ListaCanaliGenerali.FindIndex(Function(tb) tb.satPos = zx AndAlso tb.TID = zy AndAlso tb.NID = zz AndAlso tb.SID = aaa)
                        ' No match: a new channel is built from fields 11 to 71 and gets the next
                        ' free id.
                        If NumeroCanale = -1 Then
                            Dim tbCanali As New ListaCanali
                            tbCanali.id = ContaCanali
                            tbCanali.typeCanale = spBouquet(11)
                            tbCanali.NameSpaces = spBouquet(12)
                            tbCanali.NomeCanale = spBouquet(13)
                            tbCanali.Provider = spBouquet(14)
                            tbCanali.NomeSatellite = spBouquet(15)
                            tbCanali.TID = spBouquet(16)
                            tbCanali.NID = spBouquet(17)
                            tbCanali.SID = spBouquet(18)
                            tbCanali.frequency = spBouquet(19)
                            tbCanali.SymRate = spBouquet(20)
                            tbCanali.Polarization = spBouquet(21)
                            tbCanali.FEC = spBouquet(22)
                            tbCanali.satPos = spBouquet(23)
                            tbCanali.Inversion = spBouquet(24)
                            tbCanali.StandardTrasm = spBouquet(25)
                            tbCanali.TrasponderFlag = spBouquet(26)
                            tbCanali.Modulation = spBouquet(27)
                            tbCanali.RollOff = spBouquet(28)
                            tbCanali.pilot = spBouquet(29)
                            tbCanali.BandWidth = spBouquet(30)
                            tbCanali.CodeRateHP = spBouquet(31)
                            tbCanali.CodeRateLP = spBouquet(32)
                            tbCanali.TrasmissionMode = spBouquet(33)
                            tbCanali.GuardInterval = spBouquet(34)
                            tbCanali.HierarchyInformation = spBouquet(35)
                            tbCanali.MODD = spBouquet(36)
                            tbCanali.TpFTAflag = spBouquet(37)
                            tbCanali.VPID = spBouquet(38)
                            tbCanali.PCRPID = spBouquet(39)
                            tbCanali.AC3PID = spBouquet(40)
                            tbCanali.PMTPID = spBouquet(41)
                            tbCanali.VType = spBouquet(42)
                            tbCanali.AudioChannel = spBouquet(43)
                            tbCanali.AC3Delay = spBouquet(44)
                            tbCanali.PCMDelay = spBouquet(45)
                            tbCanali.SubtitlePD = spBouquet(46)
                            tbCanali.TeletextPID = spBouquet(47)
                            tbCanali.SFlags = spBouquet(48)
                            tbCanali.ServiceNumber = spBouquet(49)
                            tbCanali.Servicetype = spBouquet(50)
                            tbCanali.Genere = spBouquet(51)
                            tbCanali.Audio_num = spBouquet(52)
                            tbCanali.Audio_pid = spBouquet(53)
                            tbCanali.Audio_type = spBouquet(54)
                            tbCanali.Audio_Lang = spBouquet(55)
                            tbCanali.decodifica = spBouquet(56)
                            tbCanali.HD = spBouquet(57)
                            tbCanali.criptato = spBouquet(58)
                            tbCanali.blocked = spBouquet(60)
                            tbCanali.lock = spBouquet(61)
                            tbCanali.newServ = spBouquet(62)
                            tbCanali.radio = spBouquet(63)
                            tbCanali.IPTV = spBouquet(64)
                            tbCanali.skip = spBouquet(65)
                            tbCanali.tunerA = spBouquet(66)
                            tbCanali.tunerB = spBouquet(67)
                            tbCanali.TV = spBouquet(68)
                            tbCanali.bNoSDT = spBouquet(69)
                            tbCanali.bNoPMT = spBouquet(70)
                            tbCanali.url = spBouquet(71)

                            tb_ListaCanaliGenerali.Add(tbCanali)
                            ' Field 2 is rewritten to the channel id used in this list, so the
                            ' favourite created below points at the new or existing channel and
                            ' not at the id it had in the exporting list.
                            spBouquet(2) = ContaCanali
                            ContaCanali = ContaCanali + 1
                        Else
                            spBouquet(2) = tb_ListaCanaliGenerali.Item(NumeroCanale).id
                        End If


                        zx = spBouquet(3)
                        zy = spBouquet(16)
                        zz = spBouquet(17)

                        ' wFrequency ends up holding the frequency of the last imported row that
                        ' carried a channel.
                        wFrequency = spBouquet(19)

                        Dim SatName As String = ""
                        ' Satellites are looked up by DESCRIPTION, which must equal the position
                        ' followed by a degree sign, e.g. position 130 looks for "130°".
                        If tb_ListaSatelliti.FindIndex(Function(tb) tb.DESCRIPTION = zx & "°") = -1 Then
                            SatName = spBouquet(15)
                        Else
                            SatName = tb_ListaSatelliti.FirstOrDefault(Function(tb) tb.DESCRIPTION = zx & "°").SatName
                        End If

                        ' A satellite is added only when no DESCRIPTION matches. Its transponder
                        ' data comes from this row's channel fields, and its LNB settings come
                        ' from fields 72 to 78.
                        If tb_ListaSatelliti.FindIndex(Function(tb) tb.DESCRIPTION = zx & "°") = -1 Then
                            Dim tbSatelliteServ As New ListaSatelliti
                            tbSatelliteServ.id = ContaSatellite
                            tbSatelliteServ.SatName = SatName

                            tbSatelliteServ.flags = 0
                            tbSatelliteServ.position = spBouquet(23)

                            tbSatelliteServ.frequency = spBouquet(19)
                            tbSatelliteServ.symbol_rate = spBouquet(20)
                            tbSatelliteServ.polarization = spBouquet(21)
                            tbSatelliteServ.fec_inner = spBouquet(22)
                            tbSatelliteServ.inversion = spBouquet(24)
                            tbSatelliteServ.modulation = spBouquet(27)
                            tbSatelliteServ.system = spBouquet(25)
                            tbSatelliteServ.pilot = spBouquet(29)
                            tbSatelliteServ.rolloff = spBouquet(28)

                            tbSatelliteServ.lnb_power = spBouquet(72)
                            tbSatelliteServ.lnb_type = spBouquet(73)
                            tbSatelliteServ.toneburst = spBouquet(74)
                            tbSatelliteServ.k22 = spBouquet(75)
                            tbSatelliteServ.v12 = spBouquet(76)
                            tbSatelliteServ.lnb_low = spBouquet(77)
                            tbSatelliteServ.lnb_high = spBouquet(78)

                            tbSatelliteServ.TID = spBouquet(16)
                            tbSatelliteServ.NID = spBouquet(17)

                            tbSatelliteServ.BandWidth = spBouquet(30)
                            tbSatelliteServ.CodeRateHP = spBouquet(31)
                            tbSatelliteServ.CodeRateLP = spBouquet(32)
                            tbSatelliteServ.TrasmissionMode = spBouquet(33)
                            tbSatelliteServ.GuardInterval = spBouquet(34)
                            tbSatelliteServ.HierarchyInformation = spBouquet(35)
                            tbSatelliteServ.MODD = spBouquet(36)
                            tbSatelliteServ.TpFTAflag = spBouquet(37)

                            tb_ListaSatelliti.Add(tbSatelliteServ)
                            ContaSatellite = ContaSatellite + 1
                        End If

                    End If
                    ' Consecutive rows with the same field 0 share one bouquet id. OldSID starts
                    ' at -1, so the first row always opens a new bouquet. With a start of 4,
                    ' values 7,7,9 give ids 5,5,6, while 7,9,7 give 5,6,7, because only adjacent
                    ' rows are grouped.
                    If spBouquet(0) <> OldSID Then
                        ContaBouquet = ContaBouquet + 1
                        OldSID = spBouquet(0)
                    End If



                    Dim tbCanaliPref As New ListaPreferiti
                    tbCanaliPref.IDBouquet = ContaBouquet
                    ' Every row gets the next favourite id in sequence, starting one past the
                    ' existing maximum, or 0 when the list is empty.
                    tbCanaliPref.IDPreferiti = ContaPreferiti
                    tbCanaliPref.idChannel = spBouquet(2)
                    tbCanaliPref.satPos = spBouquet(3)
                    tbCanaliPref.NomeSatellite = spBouquet(4)
                    tbCanaliPref.BouquetName = spBouquet(5)
                    tbCanaliPref.CanaleName = spBouquet(6)
                    tbCanaliPref.TypeBouquet = spBouquet(7)
                    tbCanaliPref.SID = spBouquet(8)
                    tbCanaliPref.FavoriteType = spBouquet(9)
                    tb_ListaPreferiti.Add(tbCanaliPref)
                    ContaPreferiti = ContaPreferiti + 1

                End While

                Dim frmeSetting_msg1 As New frmMessageBox("Display", messageIcon.info, msg036)
                frmeSetting_msg1.ShowDialog()
                frmeSetting_msg1.Dispose()
                Me.Refresh()
                ' Reloads the channel grid so the imported channels become visible.
                CaricaGrigliaCanali()
                Cursor = Cursors.Default
            Catch ex As Exception
                Cursor = Cursors.Default
                Dim frmeSetting_msg As New frmMessageBox("Display", messageIcon.Critical, msg034)
                frmeSetting_msg.ShowDialog()
                frmeSetting_msg.Dispose()
            Finally
                fread.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Hides the status-strip item at index 6. SerachRow is left as it is, so a later search
    ''' continues from the last match.
    ''' </summary>
    Private Sub tsCerca_Chiudi_Click(sender As Object, e As EventArgs) Handles tsCerca_Chiudi.Click
        StatusStrip1.Items.Item(6).Visible = False
    End Sub

    ''' <summary>
    ''' Hides the status-strip item at index 7, clears the filter text and removes the model filter
    ''' so every row shows again.
    ''' </summary>
    Private Sub tsFiltro_Chiudi_Click(sender As Object, e As EventArgs) Handles tsFiltro_Chiudi.Click
        StatusStrip1.Items.Item(7).Visible = False
        tsFiltro_Testo.Text = ""
        OlvListaCanali.ModelFilter = Nothing
    End Sub

    ''' <summary>
    ''' The search starts one row after the last match, so repeated clicks step through the matches.
    ''' At the last row the cursor stays put, e.g. with 10 rows a cursor of 9 stays 9.
    ''' </summary>
    Private Sub tsCerca_CercaGIU_Click(sender As Object, e As EventArgs) Handles tsCerca_CercaGIU.Click
        ' Drops any active filter so the search runs over every row and not only the filtered
        ' ones.
        OlvListaCanali.ModelFilter = Nothing
        OlvListaCanali.Focus()
        If SerachRow < OlvListaCanali.Items.Count - 1 Then SerachRow = SerachRow + 1
        If SerachRow <= OlvListaCanali.Items.Count Then
            Dim col As OLVColumn = OlvListaCanali.GetColumn(0)
            ' Sorting by the first column before searching makes the row indexes follow that
            ' column's order.
            OlvListaCanali.PrimarySortColumn = col
            Dim i As Integer = OlvListaCanali.FindMatchingRow(tsCerca_Testo.Text, SerachRow, SearchDirectionHint.Down)
            If i <> -1 Then
                OlvListaCanali.SelectedIndex = i
                OlvListaCanali.Items.Item(i).EnsureVisible()
                ' Storing the match as the cursor makes the next Down click begin just after it.
                SerachRow = i
            End If
        End If
    End Sub


    ''' <summary>
    ''' Mirror of the downward search: the cursor moves back one row unless it is already at 0, then
    ''' the search runs upward from there. Unlike the downward search, it leaves the current model
    ''' filter in place.
    ''' </summary>
    Private Sub tsCerca_cercaSU_Click(sender As Object, e As EventArgs) Handles tsCerca_cercaSU.Click
        OlvListaCanali.Focus()

        If SerachRow <= OlvListaCanali.Items.Count Then
            If SerachRow > 0 Then SerachRow = SerachRow - 1
            Dim col As OLVColumn = OlvListaCanali.GetColumn(0)
            OlvListaCanali.PrimarySortColumn = col
            Dim i As Integer = OlvListaCanali.FindMatchingRow(tsCerca_Testo.Text, SerachRow, SearchDirectionHint.Up)
            If i <> -1 Then
                OlvListaCanali.SelectedIndex = i
                OlvListaCanali.Items.Item(i).EnsureVisible()
                SerachRow = i
            End If
        End If
    End Sub

    Private Sub tsFiltro_Filtro_Click(sender As Object, e As EventArgs) Handles tsFiltro_Filtro.Click
        ' matchKind 2 makes the typed text a regular expression, not a plain substring.
        TimedFilter(OlvListaCanali, tsFiltro_Testo.Text, 2)
    End Sub


    ''' <summary>
    ''' Builds a text filter from txt and applies it both as the list's model filter and to the
    ''' renderers that highlight matches. matchKind 0 or an empty txt gives no filter, 1 gives
    ''' prefix matching, 2 gives a regular expression, and any other value gives substring matching.
    ''' </summary>
    Private Sub TimedFilter(olv As ObjectListView, txt As String, matchKind As Integer)
        Dim f As TextMatchFilter = Nothing
        If Not String.IsNullOrEmpty(txt) Then
            If matchKind <> 0 Then
                f = TextMatchFilter.Contains(olv, txt)
                If matchKind = 1 Then
                    f = TextMatchFilter.Prefix(olv, txt)
                ElseIf matchKind = 2 Then
                    f = TextMatchFilter.Regex(olv, txt)
                End If
            End If
        End If
        ' With no filter the default renderer is removed; otherwise a highlighting renderer built
        ' on the same filter marks the matched text in every cell.
        If f Is Nothing Then
            olv.DefaultRenderer = Nothing
        Else
            olv.DefaultRenderer = New HighlightTextRenderer(f)
        End If
        ' DirectCast requires column 0's renderer to be Nothing or a HighlightTextRenderer. When
        ' one is present, it gets the same filter so its highlights agree with the rows shown.
        Dim txtr As HighlightTextRenderer = DirectCast(olv.GetColumn(0).Renderer, HighlightTextRenderer)
        If txtr IsNot Nothing Then txtr.Filter = f
        Dim sw As Stopwatch = New Stopwatch
        sw.Start()
        ' Setting ModelFilter to Nothing shows all rows, while a filter hides the rows it does not
        ' match.
        olv.ModelFilter = f
        sw.Stop()
        Dim objects As IList = DirectCast(olv.Objects, IList)

    End Sub


    ''' <summary>
    ''' Starts a drag from the version panel, the header panel or the logo, but only for the left
    ''' button.
    ''' </summary>
    Sub MoveForm_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel_vers.MouseDown, panel_header.MouseDown, pct_logo.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            MoveForm_MousePosition = e.Location
        End If
    End Sub

    Sub MoveForm_MouseMove(sender As Object, e As MouseEventArgs) Handles Panel_vers.MouseMove, panel_header.MouseMove, pct_logo.MouseMove
        ' e.Location is relative to the pressed control, which moves with the form, so the
        ' difference from the press point is the drag step. Pressing at (10,10) and moving to
        ' (15,12) shifts the form by (5,2).
        If MoveForm Then Me.Location += e.Location - MoveForm_MousePosition
    End Sub

    ''' <summary>
    ''' Ends the drag and restores the cursor; a release of any other button leaves the drag
    ''' running.
    ''' </summary>
    Sub MoveForm_MouseUp(sender As Object, e As MouseEventArgs) Handles Panel_vers.MouseUp, panel_header.MouseUp, pct_logo.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MoveForm = False
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Answers WM_NCHITTEST so that points within 5 pixels of an edge resize the form, while other
    ''' points fall through to the default handling.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Windows.Forms.Message)
        If m.Msg = WM_NCHITTEST Then 'this is the message sent when the mouse moves

            ' LParam carries screen coordinates, and the Point(Integer) constructor takes X from
            ' the low 16 bits and Y from the high 16 bits; PointToClient then makes them relative
            ' to the form.
            Dim pos As Point = New Point(CInt(m.LParam.ToInt32)) 'got to convert the lparam to int, then to int again!
            pos = Me.PointToClient(pos)

            ' Corners are tested before the straight edges they touch, so (2,2) resizes from the
            ' top-left corner and not just the top edge.
            If pos.X < 5 AndAlso pos.Y < 5 Then 'topleft
                m.Result = New IntPtr(HTTOPLEFT)
            ElseIf pos.X > Me.Width - 5 AndAlso pos.Y < 5 Then
                m.Result = New IntPtr(HTTOPRIGHT)
            ElseIf pos.Y < 5 Then 'top
                m.Result = New IntPtr(HTTOP)
            ElseIf pos.X < 5 AndAlso pos.Y > Me.Height - 5 Then
                ' Bottom-left corner: within 5 pixels of both the left and the bottom edge.
                m.Result = New IntPtr(16)
            ElseIf pos.X > Me.Width - 5 AndAlso pos.Y > Me.Height - 5 Then
                m.Result = New IntPtr(HTBOTTOMRIGHT)
            ElseIf pos.Y > Me.Height - 5 Then
                m.Result = New IntPtr(HTBOTTOM)
            ElseIf pos.X < 5 Then
                m.Result = New IntPtr(HTLEFT)
            ElseIf pos.X > Me.Width - 5 Then
                m.Result = New IntPtr(HTRIGHT)
            Else
                ' Points inside the 5-pixel margin get the base class's normal hit-test result.
                MyBase.WndProc(m)
            End If
        Else
            MyBase.WndProc(m)
        End If
    End Sub

    Private Sub eSettings_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Draws a solid gray border around the client area.
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub

    ''' <summary>
    ''' Toggles between Normal and Maximized and swaps the button caption between "2" and "1". When
    ''' the form is minimized, neither branch runs.
    ''' </summary>
    Private Sub bt_max_Click(sender As System.Object, e As System.EventArgs) Handles bt_max.Click
        If WindowState = FormWindowState.Normal Then
            WindowState = FormWindowState.Maximized
            bt_max.Text = "2"
        ElseIf WindowState = FormWindowState.Maximized Then
            WindowState = FormWindowState.Normal
            bt_max.Text = "1"
        End If
    End Sub

    Private Sub bt_min_Click(sender As System.Object, e As System.EventArgs) Handles bt_min.Click
        WindowState = FormWindowState.Minimized
    End Sub

    Private Sub bt_close_Click(sender As System.Object, e As System.EventArgs) Handles bt_close.Click
        ' Disposing the form destroys its window, which closes it.
        Dispose()
    End Sub


    ''' <summary>
    ''' Sets the captions of the menus, lists and context menus, the "all" entry of the two
    ''' combos and the module messages msg001-msg059 from the language file. frmConfigura calls it
    ''' again after the language changes.
    ''' </summary>
    Public Sub ImpostaLingua()

        ' With no language chosen, nothing changes, so the captions and messages keep their
        ' current text.
        If s_Lingua <> "" Then
            '
            'Traduce i menu e i pulsanti
            '
            MenuStrip1_File.Text = CercaTraduzione("file", s_Lingua)
            MenuStrip1_File_LeggiDaFile.Text = CercaTraduzione("leggifile", s_Lingua)
            MenuStrip1_File_ScriviSuFile.Text = CercaTraduzione("salvafile", s_Lingua)
            MenuStrip1_File_LeggiDaDecoder.Text = CercaTraduzione("leggidecoder", s_Lingua)
            MenuStrip1_File_ScriviSuDecoder.Text = CercaTraduzione("scrividecoder", s_Lingua)
            MenuStrip1_Strumenti.Text = CercaTraduzione("strumenti", s_Lingua)
            MenuStrip1_Strumenti_Import.Text = CercaTraduzione("importinternet", s_Lingua)
            MenuStrip1_Strumenti_Confronta.Text = CercaTraduzione("confronta", s_Lingua)
            MenuStrip1_Strumenti_Dati.Text = CercaTraduzione("strutturadati", s_Lingua)
            MenuStrip1_Strumenti_GestioneSatellite.Text = CercaTraduzione("gestionesatellite", s_Lingua)
            MenuStrip1_Strumenti_Statistica.Text = CercaTraduzione("statistica", s_Lingua)
            MenuStrip1_Strumenti_Telnet.Text = CercaTraduzione("telnet", s_Lingua)
            MenuStrip1_Strumenti_Analizer.Text = CercaTraduzione("analizer", s_Lingua)
            MenuStrip1_Strumenti_FTP.Text = CercaTraduzione("ftp", s_Lingua)
            MenuStrip1_Configura.Text = CercaTraduzione("configura", s_Lingua)
            MenuStrip1_Configura_Profili.Text = CercaTraduzione("profili", s_Lingua)
            MenuStrip1_Help.Text = CercaTraduzione("aiuto", s_Lingua)
            MenuStrip1_Help_Guida.Text = CercaTraduzione("guida", s_Lingua)
            MenuStrip1_Help_Aggiorna.Text = CercaTraduzione("controllaaggiornamenti", s_Lingua)
            MenuStrip1_Help_NoteVersione.Text = CercaTraduzione("note", s_Lingua)
            MenuStrip1_Help_Info.Text = CercaTraduzione("infoprogramma", s_Lingua)

            '
            'Traduce la Text delle Label e delle colonne
            '
            lblTipo.Text = CercaTraduzione("tipo", s_Lingua)
            lblSatellite.Text = CercaTraduzione("satellite", s_Lingua)
            lblListaCanali.Text = CercaTraduzione("listacanali", s_Lingua)
            lblBouquet.Text = CercaTraduzione("bouquet", s_Lingua)
            lblPreferiti.Text = CercaTraduzione("preferiti", s_Lingua)
            ToolStripStatusLabel1.Text = CercaTraduzione("inlista", s_Lingua)

            OlvNomeCanale.Text = CercaTraduzione("canale", s_Lingua)
            OlvPosSat.Text = CercaTraduzione("satellite", s_Lingua)
            OlvProvider.Text = CercaTraduzione("provider", s_Lingua)
            OlvFrequenza.Text = CercaTraduzione("frequenza", s_Lingua)
            OlvBouquetName.Text = CercaTraduzione("bouquet", s_Lingua)
            olvPrefCanale.Text = CercaTraduzione("canale", s_Lingua)
            olvPrefSat.Text = CercaTraduzione("satellite", s_Lingua)
            olvPrefFreq.Text = CercaTraduzione("frequenza", s_Lingua)
            '
            'Traduce i menu contestuali
            '
            cmsListaCanali_ModificaCanale.Text = CercaTraduzione("modificacanale", s_Lingua)
            cmsListaCanali_CancellaCanale.Text = CercaTraduzione("cancellacanale", s_Lingua)
            cmsListaCanali_CancellaSatellite.Text = CercaTraduzione("cancellasatellite", s_Lingua)
            cmsListaCanali_Blocca.Text = CercaTraduzione("blocca", s_Lingua)
            cmsListaCanali_Blocca_Attiva.Text = CercaTraduzione("attiva", s_Lingua)
            cmsListaCanali_Blocca_Disattiva.Text = CercaTraduzione("disattiva", s_Lingua)
            cmsListaCanali_Nascondi.Text = CercaTraduzione("nascondi", s_Lingua)
            cmsListaCanali_Nascondi_Attiva.Text = CercaTraduzione("attiva", s_Lingua)
            cmsListaCanali_Nascondi_Disattiva.Text = CercaTraduzione("disattiva", s_Lingua)
            cmsListaCanali_Criptato.Text = CercaTraduzione("criptato", s_Lingua)
            cmsListaCanali_Criptato_Attiva.Text = CercaTraduzione("attiva", s_Lingua)
            cmsListaCanali_Criptato_Disattiva.Text = CercaTraduzione("disattiva", s_Lingua)
            cmsListaCanali_EsportaDati.Text = CercaTraduzione("esportadati", s_Lingua)
            cmsListaCanali_InputIPTV.Text = CercaTraduzione("inputiptv", s_Lingua)
            cmsListaCanali_ImportIPTV.Text = CercaTraduzione("importiptv", s_Lingua)
            cmsListaCanali_Cerca.Text = CercaTraduzione("cerca", s_Lingua)
            cmsListaCanali_Filtro.Text = CercaTraduzione("filtro", s_Lingua)
            cmsListaCanali_Streaming.Text = CercaTraduzione("streaming", s_Lingua)

            cmsListaBouquet_Inserisci.Text = CercaTraduzione("inseriscibouquet", s_Lingua)
            cmsListaBouquet_Inserisci_TV.Text = CercaTraduzione("tv", s_Lingua)
            cmsListaBouquet_Inserisci_Radio.Text = CercaTraduzione("radio", s_Lingua)
            cmsListaBouquet_Modifica.Text = CercaTraduzione("modificabouquet", s_Lingua)
            cmsListaBouquet_Cancella.Text = CercaTraduzione("cancellabouquet", s_Lingua)
            cmsListaBouquet_Esporta.Text = CercaTraduzione("esportabouquet", s_Lingua)
            cmsListaBouquet_Importa.Text = CercaTraduzione("importabouquet", s_Lingua)

            cmsListaPreferiti_InserisciMarker.Text = CercaTraduzione("inseriscimarker", s_Lingua)
            cmsListaPreferiti_ModificaMarker.Text = CercaTraduzione("rinominamarker", s_Lingua)
            cmsListaPreferiti_CancellaPreferiti.Text = CercaTraduzione("cancellapreferiti", s_Lingua)
            cmsListaPreferiti_Copia.Text = CercaTraduzione("copia", s_Lingua)
            cmsListaPreferiti_Taglia.Text = CercaTraduzione("taglia", s_Lingua)
            cmsListaPreferiti_Incolla.Text = CercaTraduzione("incolla", s_Lingua)
            cmsListaPreferiti_Blocca.Text = CercaTraduzione("blocca", s_Lingua)
            cmsListaPreferiti_Blocca_Attiva.Text = CercaTraduzione("attiva", s_Lingua)
            cmsListaPreferiti_Blocca_Disattiva.Text = CercaTraduzione("disattiva", s_Lingua)
            cmsListaPreferiti_Nascondi.Text = CercaTraduzione("nascondi", s_Lingua)
            cmsListaPreferiti_Nascondi_Attiva.Text = CercaTraduzione("attiva", s_Lingua)
            cmsListaPreferiti_Nascondi_Disattiva.Text = CercaTraduzione("disattiva", s_Lingua)
            cmsListaPreferiti_Streaming.Text = CercaTraduzione("streaming", s_Lingua)

            ' Caption used for the "all" entry of the two combos.
            lng_tutti = CercaTraduzione("tutti", s_Lingua)
            '
            'Traduce i messaggi
            '
            msg001 = CercaTraduzione("msg001", s_Lingua)
            msg002 = CercaTraduzione("msg002", s_Lingua)
            msg003 = CercaTraduzione("msg003", s_Lingua)
            msg004 = CercaTraduzione("msg004", s_Lingua)
            msg005 = CercaTraduzione("msg005", s_Lingua)
            msg006 = CercaTraduzione("msg006", s_Lingua)
            msg007 = CercaTraduzione("msg007", s_Lingua)
            msg008 = CercaTraduzione("msg008", s_Lingua)
            msg009 = CercaTraduzione("msg009", s_Lingua)
            msg010 = CercaTraduzione("msg010", s_Lingua)
            msg011 = CercaTraduzione("msg011", s_Lingua)
            msg012 = CercaTraduzione("msg012", s_Lingua)
            msg013 = CercaTraduzione("msg013", s_Lingua)
            msg014 = CercaTraduzione("msg014", s_Lingua)
            msg015 = CercaTraduzione("msg015", s_Lingua)
            msg016 = CercaTraduzione("msg016", s_Lingua)
            msg017 = CercaTraduzione("msg017", s_Lingua)
            msg018 = CercaTraduzione("msg018", s_Lingua)
            msg019 = CercaTraduzione("msg019", s_Lingua)
            msg020 = CercaTraduzione("msg020", s_Lingua)
            msg021 = CercaTraduzione("msg021", s_Lingua)
            msg022 = CercaTraduzione("msg022", s_Lingua)
            msg023 = CercaTraduzione("msg023", s_Lingua)
            msg024 = CercaTraduzione("msg024", s_Lingua)
            msg025 = CercaTraduzione("msg025", s_Lingua)
            msg026 = CercaTraduzione("msg026", s_Lingua)
            msg027 = CercaTraduzione("msg027", s_Lingua)
            msg028 = CercaTraduzione("msg028", s_Lingua)
            msg029 = CercaTraduzione("msg029", s_Lingua)
            msg030 = CercaTraduzione("msg030", s_Lingua)
            msg031 = CercaTraduzione("msg031", s_Lingua)
            msg032 = CercaTraduzione("msg032", s_Lingua)
            msg033 = CercaTraduzione("msg033", s_Lingua)
            msg034 = CercaTraduzione("msg034", s_Lingua)
            msg035 = CercaTraduzione("msg035", s_Lingua)
            msg036 = CercaTraduzione("msg036", s_Lingua)
            msg037 = CercaTraduzione("msg037", s_Lingua)
            msg038 = CercaTraduzione("msg038", s_Lingua)
            msg039 = CercaTraduzione("msg039", s_Lingua)
            msg040 = CercaTraduzione("msg040", s_Lingua)
            msg041 = CercaTraduzione("msg041", s_Lingua)
            msg042 = CercaTraduzione("msg042", s_Lingua)
            msg043 = CercaTraduzione("msg043", s_Lingua)
            msg044 = CercaTraduzione("msg044", s_Lingua)
            msg045 = CercaTraduzione("msg045", s_Lingua)
            msg046 = CercaTraduzione("msg046", s_Lingua)
            msg047 = CercaTraduzione("msg047", s_Lingua)
            msg048 = CercaTraduzione("msg048", s_Lingua)
            msg049 = CercaTraduzione("msg049", s_Lingua)
            msg050 = CercaTraduzione("msg050", s_Lingua)
            msg051 = CercaTraduzione("msg051", s_Lingua)
            msg052 = CercaTraduzione("msg052", s_Lingua)
            msg053 = CercaTraduzione("msg053", s_Lingua)
            msg054 = CercaTraduzione("msg054", s_Lingua)
            msg055 = CercaTraduzione("msg055", s_Lingua)
            msg056 = CercaTraduzione("msg056", s_Lingua)
            msg057 = CercaTraduzione("msg057", s_Lingua)
            msg058 = CercaTraduzione("msg058", s_Lingua)
            msg059 = CercaTraduzione("msg059", s_Lingua)
        End If
    End Sub

End Class
