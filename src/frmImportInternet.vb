' Lets the user pick satellites from a configuration file and import their transponder and channel
' lists by scraping web pages. Load reads each sat element into a FileImport row bound to a
' checkbox list view. Download walks the checked rows and, depending on which option button is
' checked, calls one of three extractors; each parses the fetched HTML into ListaSatelliti and
' ListaCanali records and passes every channel through normalizzaDati. The extractors fill two
' form-level buffers and the id_can counter, which Download resets first. Apply copies the buffers
' into the program-wide lists and closes the form, and it is enabled only after a Download has
' finished.
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Net
Imports System.Xml


''' <summary>
''' Borderless dialog whose fields are declared in the middle of the class, after the event
''' handlers; the title label acts as the drag handle for moving it.
''' </summary>
Public Class frmImportInternet

    ''' <summary>
    ''' Win32 SendMessage import, used only on the progress bar handle in Load; window handles and
    ''' parameters are passed as 32-bit Integer values.
    ''' </summary>
    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' Builds the satellite list from the configuration file, styles the list view and binds the
    ''' rows; nothing is downloaded here.
    ''' </summary>
    Private Sub frmImportInternet_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        SendMessage(ProgressBar1.Handle, 1040, 2, 0)

        ' Both action buttons start disabled: Download is enabled by the ItemChecked handler once
        ' a row is checked, and Apply only at the end of a completed Download.
        btApplica.Enabled = False
        btDownload.Enabled = False

        Dim xmlPrefissi As XmlReader
        ' The file is read from the application's startup folder; XmlReader.Create throws when it
        ' is missing, so the form cannot finish loading without it.
        xmlPrefissi = System.Xml.XmlReader.Create(System.Windows.Forms.Application.StartupPath & "\00000.cfg")

        ' Each pass reads forward to the next sat element and copies its attributes; after the
        ' last element ReadToFollowing fails, the reader sits at EOF, the values read are empty
        ' and the url2 test below drops that final pass.
        While Not xmlPrefissi.EOF
            ' A new FileImport is created on every pass, so each list row is a separate object
            ' that Download can update and redraw on its own.
            Dim tabt As New FileImport

            xmlPrefissi.ReadToFollowing("sat")
            xmlPrefissi.MoveToAttribute("name")
            tabt.NomeSat = xmlPrefissi.Value
            xmlPrefissi.MoveToAttribute("id")
            tabt.id = xmlPrefissi.Value
            xmlPrefissi.MoveToAttribute("PO")
            tabt.PO = xmlPrefissi.Value
            ' The display name puts the PO attribute in front of the name with a single space, so
            ' PO "X" and name "Y" are shown as "X Y".
            tabt.NomeSat = tabt.PO & " " & tabt.NomeSat
            ' Rows start unchecked; which rows are processed is decided by the list view's check
            ' boxes through CheckedObjects, not by this field.
            tabt.Selezionato = False

            xmlPrefissi.MoveToAttribute("position")
            tabt.position = xmlPrefissi.Value
            xmlPrefissi.MoveToAttribute("url")
            ' Replace swaps every occurrence of "en." in the url attribute, not only the first
            ' one.
            tabt.url = Replace(xmlPrefissi.Value, "en.", "fr.")
            xmlPrefissi.MoveToAttribute("url2")
            tabt.url2 = xmlPrefissi.Value
            xmlPrefissi.MoveToAttribute("url3")
            tabt.url3 = "http://www.frocus.net/main.php?lng=en&rzd=tvkanal&pag=tp&" & xmlPrefissi.Value
            xmlPrefissi.MoveToAttribute("url4")
            tabt.url4 = xmlPrefissi.Value

            ' Only entries with a non-empty url2 attribute are listed, which also discards the
            ' empty record made by the pass that hits end of file.
            If tabt.url2 <> "" Then
                tabimport.Add(tabt)
            End If
        End While
        xmlPrefissi.Close()

        Dim customHeaderStyle As New BrightIdeasSoftware.HeaderFormatStyle()
        ' The header uses the first font family held in pfc at 10 points; pfc must already hold at
        ' least one family when the form loads.
        customHeaderStyle.SetFont(New System.Drawing.Font(pfc.Families(0), 10))
        Me.olvListaServizi.HeaderFormatStyle = customHeaderStyle

        '// there are many more options
        olvListaServizi.FullRowSelect = True
        ' Custom selection colours are set below for both the focused and the unfocused state, so
        ' a selected row looks the same when the list loses focus.
        olvListaServizi.UseCustomSelectionColors = True
        olvListaServizi.HideSelection = False            '// keep selection visible
        olvListaServizi.ShowItemToolTips = True          '// display cell tooltips
        olvListaServizi.ShowImagesOnSubItems = True
        olvListaServizi.ShowGroups = False
        olvListaServizi.UseFiltering = True
        olvListaServizi.HeaderWordWrap = True 'Abilita wordwrap sulla colonna dell'header
        olvListaServizi.DragSource = New BrightIdeasSoftware.SimpleDragSource()
        olvListaServizi.HighlightBackgroundColor = Color.FromArgb(255, 200, 80)
        olvListaServizi.HighlightForegroundColor = Color.Black
        olvListaServizi.UnfocusedHighlightBackgroundColor = Color.FromArgb(255, 200, 80)
        olvListaServizi.UnfocusedHighlightForegroundColor = Color.Black
        ' Check boxes are the selection mechanism for downloads: btDownload_Click iterates
        ' CheckedObjects, and ItemChecked toggles the buttons.
        olvListaServizi.CheckBoxes = True

        ' SetObjects binds the same FileImport instances held in tabimport, so when Download
        ' writes counts onto a row and calls RefreshObject, the new totals show in that row.
        olvListaServizi.SetObjects(tabimport)
    End Sub

    ''' <summary>
    ''' Runs the scrape for every checked row on the UI thread, keeping the form responsive with
    ''' DoEvents, then enables Apply.
    ''' </summary>
    Private Sub btDownload_Click(sender As Object, e As EventArgs) Handles btDownload.Click
        Dim oftp As New ftp

        ' When the check returns False the message is shown and the handler returns before
        ' anything is cleared, so the results of an earlier download stay in the buffers.
        If oftp.ConnessioneInternet() = False Then
            Dim om As New frmMessageBox("Display", messageIcon.info, msg024)
            om.ShowDialog()
            Me.Refresh()
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        ' Clearing here makes each Download replace earlier results instead of appending to them.
        tb_listaSatelliti_Import.Clear()
        tb_listaCanali_Import.Clear()

        Dim rec As Integer = 0
        Dim recnew As Integer = 0
        Dim tottv As Integer = 0
        Dim totradio As Integer = 0
        Dim totdati As Integer = 0

        ' The loop variable is an Object, so tottv, totradio and totdati are reached by late
        ' binding; all rows are zeroed, checked or not, and redrawn.
        For Each rimoz In olvListaServizi.Objects
            rimoz.tottv = 0
            rimoz.totradio = 0
            rimoz.totdati = 0
            olvListaServizi.RefreshObject(rimoz)
        Next


        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' Both counters are still 0 here, so these lines reset the labels that the loop below adds
        ' to.
        lblTotTv.Text = tottv
        lblTotRadio.Text = totradio

        ' Resetting the form-level counter makes channel ids restart at 0 for each download; the
        ' King and SatBeams extractors increment it, so their ids run on across all satellites of
        ' one download.
        id_can = -1

        ' The maximum equals the number of checked rows and the value advances by one per row, so
        ' the bar reaches its maximum on the last satellite.
        ProgressBar1.Maximum = olvListaServizi.CheckedObjects.Count

        For Each riga In olvListaServizi.CheckedObjects

            '** Elaborazione sito KINGOFSAT **
            If optKing.Checked Then
                ' The counters go ByRef: the extractor zeroes them at its start and leaves this
                ' satellite's counts in them for the lines after the option checks.
                EstrazioneDatiKing(riga.url, rec, tottv, totradio, totdati, riga.position, riga.NomeSat)
            End If

            '** Elaborazione sito SATCHART **
            If optSatChart.Checked Then
                ' The chart extractor reads the row's url4 and, like the others, writes the
                ' channel counts back through the ByRef arguments.
                EstrazioneSatChart(riga.url4, rec, tottv, totradio, totdati, riga.position, riga.NomeSat)
            End If


            If optSatBeam.Checked Then
                ' The beams extractor reads the row's url2; if several option buttons were
                ' checked, the counters written afterwards would come from the last extractor that
                ' ran.
                EstrazioneSatBeams(riga.url2, rec, tottv, totradio, totdati, riga.position, riga.NomeSat)
            End If

            ' The counts left by the extractor are stored on the row and displayed after
            ' RefreshObject below.
            riga.tottv = tottv
            riga.totradio = totradio
            riga.totdati = totdati

            ' The labels hold running totals over all rows: Val turns the current text into a
            ' number, so 120 plus a row with 45 TV channels shows 165.
            lblTotTv.Text = Val(lblTotTv.Text) + tottv
            lblTotRadio.Text = Val(lblTotRadio.Text) + totradio
            recnew += 1
            lblinfo5.Text = riga.nomesat
            ProgressBar1.Value = recnew
            olvListaServizi.RefreshObject(riga)
            ' The scrape runs on the UI thread, so DoEvents lets the label, the progress bar and
            ' the refreshed row repaint between satellites.
            Application.DoEvents()

        Next


        ' The bar and the status label are cleared once the loop ends, leaving the per-row totals
        ' and the overall labels as the visible result.
        ProgressBar1.Value = 0
        lblinfo5.Text = ""

        ' Apply becomes available only here, after every checked row has been processed.
        btApplica.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Publishes the downloaded data to the program and closes the dialog.
    ''' </summary>
    Private Sub btApplica_Click(sender As Object, e As EventArgs) Handles btApplica.Click
        ' New List copies the buffer's references into a fresh list, so later changes to the
        ' buffer do not alter the published list, although the records themselves are shared.
        tb_ListaSatelliti = New List(Of ListaSatelliti)(tb_listaSatelliti_Import)
        tb_ListaCanaliGenerali = New List(Of ListaCanali)(tb_listaCanali_Import)

        ' The favourites list is emptied before the grid is reloaded, so no favourite survives the
        ' import.
        tb_ListaPreferiti.Clear()

        ' Runs only after both program-wide lists have been replaced and the favourites cleared.
        eSettings.CaricaGrigliaCanali()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' sender is used late-bound; Download is enabled while at least one row is checked, and
    ''' clearing every check also disables Apply, which only a new Download turns back on.
    ''' </summary>
    Private Sub olvListaServizi_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles olvListaServizi.ItemChecked

        If sender.CheckedIndices.Count > 0 Then
            btDownload.Enabled = True
        Else
            btDownload.Enabled = False
            btApplica.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Each row's font is replaced with the one FontRighe returns for the row's current font size.
    ''' </summary>
    Private Sub olvListaServizi_FormatRow(sender As Object, e As BrightIdeasSoftware.FormatRowEventArgs) Handles olvListaServizi.FormatRow
        e.Item.Font = FontRighe(e.Item.Font.Size)

    End Sub

    ''' <summary>
    ''' Closes without touching the program-wide lists, so anything downloaded but not applied is
    ''' discarded.
    ''' </summary>
    Private Sub btChiudi_Click(sender As Object, e As EventArgs) Handles btChiudi.Click
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Holds the configuration entries that survived the url2 filter; it is the list view's data
    ''' source.
    ''' </summary>
    Private tabimport As New List(Of FileImport)
    ''' <summary>
    ''' Transponder records from the extractors; cleared at each Download and copied out by Apply.
    ''' </summary>
    Private tb_listaSatelliti_Import As New List(Of ListaSatelliti)
    ''' <summary>
    ''' Channel records from the extractors, each already passed through normalizzaDati; cleared at
    ''' each Download and copied out by Apply.
    ''' </summary>
    Private tb_listaCanali_Import As New List(Of ListaCanali)

    ''' <summary>
    ''' The culture is captured when the form is created, so title casing in normalizzaDati follows
    ''' the thread culture in force at that moment.
    ''' </summary>
    Dim curCulture As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
    Dim tInfo As TextInfo = curCulture.TextInfo

    ''' <summary>
    ''' Starts at -1 because every channel increments it before use, so the first channel gets id 0.
    ''' </summary>
    Private id_can As Integer = -1
    ''' <summary>
    ''' Set only while the left button is held on the title label; MoveForm_MouseMove moves the form
    ''' only while this is True.
    ''' </summary>
    Public MoveForm As Boolean
    ''' <summary>
    ''' Pointer position at button press, in the label's coordinates; each mouse move measures its
    ''' offset from this point.
    ''' </summary>
    Public MoveForm_MousePosition As Point

    ''' <summary>
    ''' InitializeComponent must run first because ImpostaLingua and ImpostaFont set properties on
    ''' the controls it creates.
    ''' </summary>
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere l'inizializzazione dopo la chiamata a InitializeComponent().
        ImpostaLingua()
        ImpostaFont(Me)
        ' The context menu gets its own ImpostaFont call, separate from the one made for the form.
        ImpostaFont(ContextMenuStrip1)

    End Sub

    ''' <summary>
    ''' Replaces the designer captions with CercaTraduzione lookups for the current language; when
    ''' s_Lingua is empty every caption keeps its designer text.
    ''' </summary>
    Sub ImpostaLingua()
        If s_Lingua <> "" Then
            lblTesto.Text = CercaTraduzione("importinternet", s_Lingua)
            btChiudi.Text = CercaTraduzione("chiudi", s_Lingua)
            btApplica.Text = CercaTraduzione("applica", s_Lingua)
            btDownload.Text = CercaTraduzione("download", s_Lingua)
            OlvSatellite.Text = CercaTraduzione("satellite", s_Lingua)
            OlvTotTV.Text = CercaTraduzione("tottv", s_Lingua)
            OlvTotRADIO.Text = CercaTraduzione("totradio", s_Lingua)
            lblInfo4.Text = CercaTraduzione("scaricacanali", s_Lingua)
            lblinfo1.Text = CercaTraduzione("totcanalitv", s_Lingua)
            lblinfo2.Text = CercaTraduzione("totcanaliradio", s_Lingua)
            chkTV.Text = CercaTraduzione("importacanalitv", s_Lingua)
            chkRADIO.Text = CercaTraduzione("importacanaliradio", s_Lingua)
            chkUpper.Text = CercaTraduzione("nomimaiuscoli", s_Lingua)
            cmsSelezionaElementi.Text = CercaTraduzione("selezionasatelliti", s_Lingua)
            cmsDeselezionaElementi.Text = CercaTraduzione("deselezionasatelliti", s_Lingua)

        End If
    End Sub

    ''' <summary>
    ''' Scrapes one satellite page: the page is cut into transponder blocks at each class="frq"
    ''' marker and each block's cells at "&lt;TD ". Every block with more than 16 cells gives one
    ''' ListaSatelliti; its channel table, found after the class="fl" marker, gives one ListaCanali
    ''' per row. The layout is chosen by cell count: 12 cells is data, 13 cells or a radio icon is
    ''' radio, 15 cells is TV. Counts and the number of imported channels return through the ByRef
    ''' arguments.
    ''' </summary>
    Public Sub EstrazioneDatiKing(url As String, ByRef totrec As Integer, ByRef tottv As Integer, ByRef totradio As Integer, ByRef totdati As Integer, longitude As Integer, nomeSat As String)
        Dim listaPaginatp As New List(Of importDati)

        Dim MyWebRequest As WebRequest = WebRequest.Create(url)

        ' The counters are zeroed at the start, so after the call they describe this satellite
        ' only.
        totrec = 0
        totdati = 0
        tottv = 0
        totradio = 0
        ' The transponder id is local, so each satellite's transponders are numbered from 0.
        Dim id = -1

        Application.DoEvents()

        Dim html As String = GetHtmlPageSource(url)

        ' GetHtmlPageSource returns the text "False" on any error, so a failed fetch skips parsing
        ' and leaves the counters at 0.
        If html <> "False" Then

            ' Entities are decoded and line feeds removed before splitting, so the markers can
            ' match as plain text.
            html = SpecialEntityCode(html)

            ' The whole page is uppercased so the marker matches whatever its case; element 0 is
            ' the text before the first marker and is skipped by the loop starting at 1.
            Dim listatp As String() = Split(html.ToUpper, "CLASS=" & Chr(34) & "FRQ" & Chr(34))

            For i = 1 To listatp.Length - 1
                ' Each cell keeps everything after "<TD ", so "<td" is put back and the piece
                ' lowercased before tag stripping; cell texts therefore come out in lower case.
                Dim listafr As String() = Split(listatp(i).ToUpper, "<TD ")

                ' More than 16 pieces are required although only pieces 1 to 12 are read; shorter
                ' blocks produce neither a transponder nor channels.
                If listafr.Length > 16 Then
                    Dim supplier = NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr(1).ToLower))
                    ' The text is read with the invariant culture, so "11766.5" reads as 11766.5
                    ' and is rounded to a whole number.
                    Dim frequency As Integer = CInt(Double.Parse(NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr(3).ToLower)), CultureInfo.InvariantCulture))
                    ' Polarization is uppercased after extraction, because the cell text is lower
                    ' case at this point.
                    Dim polarization As String = NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr(4).ToLower)).ToUpper

                    Dim sistema = NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr(5).ToLower))
                    Dim standardTrasm = NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr(7).ToLower))

                    ' Values longer than six characters are shortened: a "DVB " found after the
                    ' first character makes it "DVB-S", otherwise the first six characters are
                    ' kept, so a value such as "dvb-s2 abc" becomes "dvb-s2".
                    If standardTrasm.Length > 6 Then
                        If InStr(standardTrasm, "DVB ") > 1 Then
                            standardTrasm = "DVB-S"

                        Else
                            standardTrasm = Mid(standardTrasm, 1, 6)
                        End If
                    End If

                    ' Only the first four characters of the modulation cell are kept, so "qpsk"
                    ' passes whole and longer text is cut to four characters.
                    Dim modulation = Mid(NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr(8).ToLower)), 1, 4)

                    ' The cell holds symbol rate and FEC separated by a space: "27500 3/4" splits
                    ' into SymRate "27500" and FEC "3/4"; a cell with a single token gets FEC "0".
                    Dim symbol_rate = NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr(9).ToLower))
                    Dim LIsta = Split(symbol_rate, " ")
                    Dim FEC As Object
                    If LIsta.Length = 1 Then
                        FEC = "0"
                    Else
                        FEC = LIsta(1)
                    End If

                    Dim SymRate = LIsta(0)

                    ' lpid keeps the FEC text and decides further down whether the channel table
                    ' is parsed at all: FEC "0", meaning the cell had no second token, skips it.
                    Dim lpid = FEC
                    Dim L = Split(NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr(10).ToLower)), ",")

                    ' The "nid:" prefix is removed here and "tid:" on the next line; sid holds the
                    ' TID value and is written to the TID fields, not to a service id.
                    Dim onid As String = Replace(NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr(11).ToLower)), "nid:", "")
                    Dim sid As String = Replace(NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr(12).ToLower)), "tid:", "")

                    ' Only frequency, symbol rate, polarization, FEC, position and the two ids
                    ' come from the page; the other fields are fixed defaults, with a Universal
                    ' LNB at 9750 and 10600.
                    Dim tmp_sat As New ListaSatelliti

                    id += 1
                    tmp_sat.id = id
                    tmp_sat.SatName = nomeSat
                    tmp_sat.flags = 0
                    tmp_sat.position = longitude

                    ' The page gives MHz and the record stores a value 1000 times larger, so 11766
                    ' becomes 11766000.
                    tmp_sat.frequency = frequency * 1000
                    ' SymRate is still text and the multiplication converts it, so "27500" becomes
                    ' 27500000; text that is not a number throws at this point.
                    tmp_sat.symbol_rate = SymRate * 1000
                    tmp_sat.polarization = polarization
                    tmp_sat.fec_inner = FEC
                    tmp_sat.inversion = "AUTO"
                    tmp_sat.modulation = "AUTO"
                    tmp_sat.system = String.Empty
                    tmp_sat.pilot = String.Empty
                    tmp_sat.rolloff = String.Empty
                    tmp_sat.lnb_power = 0
                    tmp_sat.lnb_type = "Universal"
                    tmp_sat.toneburst = False
                    tmp_sat.k22 = False
                    tmp_sat.v12 = True
                    tmp_sat.lnb_low = 9750
                    tmp_sat.lnb_high = 10600
                    tmp_sat.TID = CType(sid, String)
                    tmp_sat.NID = CType(onid, String)
                    tmp_sat.BandWidth = String.Empty
                    tmp_sat.CodeRateHP = String.Empty
                    tmp_sat.CodeRateLP = String.Empty
                    tmp_sat.TrasmissionMode = String.Empty
                    tmp_sat.GuardInterval = String.Empty
                    tmp_sat.HierarchyInformation = String.Empty
                    tmp_sat.MODD = -1
                    tmp_sat.TpFTAflag = String.Empty
                    tb_listaSatelliti_Import.Add(tmp_sat)

                    ' These are declared per transponder, not per row, so a row that matches no
                    ' layout leaves the previous row's values in place; SID_Ch is reset for each
                    ' row and a zero SID makes the row be skipped.
                    Dim Nome_can As String = Nothing
                    Dim Provider_Ch As String = Nothing
                    Dim Crypt As String = Nothing
                    Dim SID_Ch As Integer = 0
                    Dim VPID As String() = Nothing
                    Dim APID As String() = Nothing
                    Dim TP_Ch As Integer = 0
                    Dim PCR As Integer = 0
                    Dim tipo_can As Integer = 0

                    ' The channel table is parsed only for transponders whose symbol rate cell
                    ' also carried an FEC value.
                    If lpid <> "0" Then

                        ' Element 1 is the text after the first class="fl" marker of this
                        ' transponder block, which holds its channel rows.
                        Dim txtChan1 As String = Split(listatp(i).ToUpper, "CLASS=" & Chr(34) & "FL" & Chr(34))(1).ToUpper

                        ' Rows are split at "<TR "; element 0, the text before the first row, is
                        ' skipped by starting K at 1.
                        Dim listafr2 As String() = Split(txtChan1, "<TR ")
                        For K = 1 To listafr2.Length - 1
                            ' Any error while reading a row lands in the empty Catch, so that row
                            ' is dropped and the loop goes on with the next one.
                            Try
                                SID_Ch = 0
                                Dim listafr3 As String() = Split(listafr2(K).ToUpper, "<TD ")

                                'Dettaglio canale
                                If listafr3.Length = 12 Then
                                    ' A 12-cell row is a data service: it has no video or audio
                                    ' cells, so the PID lists are filled with three zeros and the
                                    ' type is 100.
                                    Nome_can = NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr3(3).ToLower))
                                    Provider_Ch = NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr3(4).ToLower))
                                    Crypt = NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr3(5).ToLower))
                                    ' Putting "0" in front makes an empty cell convert to 0
                                    ' instead of failing, and "0" followed by "1234" converts to
                                    ' 1234.
                                    SID_Ch = "0" & NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr3(6).ToLower))
                                    VPID = Split("0 0 0", " ")
                                    ' Split("0 0 0") gives three "0" tokens; the pair loop below
                                    ' turns them into Audio_pid "0;0;0;", Audio_Lang ";;;" and
                                    ' Audio_type "MPEG2;MPEG2;MPEG2;", so Audio_num becomes 3.
                                    APID = Split("0 0 0", " ")
                                    TP_Ch = "0" & NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr3(8).ToLower))
                                    PCR = "0" & NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr3(9).ToLower))
                                    tipo_can = 100
                                    totdati += 1
                                End If

                                ' A row is treated as radio when it has 13 cells or its third cell
                                ' shows the radio icon past its first character; this test runs
                                ' even when the 12-cell test above matched.
                                If listafr3.Length = 13 Or InStr(listafr3(2).ToLower, "radio.gif") > 1 Then

                                    Nome_can = NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr3(3).ToLower))
                                    Provider_Ch = NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr3(4).ToLower))
                                    Crypt = NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr3(5).ToLower))
                                    SID_Ch = "0" & NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr3(6).ToLower))
                                    ' Exclamation marks in the video cell become spaces before
                                    ' splitting; only the first token is stored as VPID.
                                    VPID = Split(NormalizzaSTR(EstraiTestoDaHTML("<td" & Replace(listafr3(7).ToLower, "!", " "))), " ")
                                    ' The AC3 link tag is replaced by ":AC3" before tags are
                                    ' stripped, so an AC3 track reads as, for example, "102:AC3";
                                    ' each "<br>" becomes a space so that every PID or language is
                                    ' its own token.
                                    APID = Split(NormalizzaSTR(EstraiTestoDaHTML("<td" & Replace(Replace(listafr3(8).ToLower, "<a title=" & Chr(34) & "ac3 (dolby digital 5.1)" & Chr(34) & ">", ":AC3"), "<br>", " "))), " ")
                                    TP_Ch = "0" & NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr3(9).ToLower))
                                    PCR = "0" & NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr3(10).ToLower))
                                    tipo_can = 2
                                    totradio += 1
                                End If

                                ' The 15-cell TV layout has two extra cells at positions 4 and 5,
                                ' which are read and thrown away, so provider, encryption and the
                                ' PIDs sit two cells later than in the radio layout.
                                If listafr3.Length = 15 Then
                                    Nome_can = NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr3(3).ToLower))
                                    NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr3(4).ToLower))
                                    NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr3(5).ToLower))
                                    Provider_Ch = NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr3(6).ToLower))
                                    Crypt = NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr3(7).ToLower))
                                    SID_Ch = "0" & NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr3(8).ToLower))
                                    VPID = Split(NormalizzaSTR(EstraiTestoDaHTML("<td" & Replace(listafr3(9).ToLower, "!", " "))), " ")
                                    APID = Split(NormalizzaSTR(EstraiTestoDaHTML("<td" & Replace(Replace(listafr3(10).ToLower, "<a title=" & Chr(34) & "ac3 (dolby digital 5.1)" & Chr(34) & ">", ":AC3"), "<br>", " "))), " ")
                                    TP_Ch = "0" & NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr3(11).ToLower))
                                    PCR = "0" & NormalizzaSTR(EstraiTestoDaHTML("<td" & listafr3(12).ToLower))
                                    tottv += 1
                                    ' The raw video cell is checked for "high": when found the row
                                    ' becomes type 25 (HD), otherwise type 1.
                                    If InStr(listafr3(9).ToLower, "high") > 0 Then
                                        tipo_can = 25
                                    Else
                                        tipo_can = 1
                                    End If
                                End If
                                ' A SID of 0, from an empty SID cell or a row that matched no
                                ' layout, means no channel record is made for the row.
                                If SID_Ch = 0 Then
                                    Continue For
                                End If

                                Dim richiesta As New ListaCanali

                                ' The form-level counter is used here, so ids keep rising across
                                ' every satellite in one download.
                                id_can += 1
                                richiesta.NomeSatellite = nomeSat
                                richiesta.id = id_can
                                richiesta.satPos = longitude

                                richiesta.frequency = frequency * 1000
                                richiesta.Polarization = polarization.ToUpper
                                richiesta.SymRate = SymRate * 1000
                                richiesta.FEC = FEC
                                richiesta.Modulation = modulation.ToUpper
                                richiesta.StandardTrasm = standardTrasm.ToUpper
                                richiesta.Provider = Provider_Ch

                                richiesta.NID = onid
                                richiesta.TID = sid
                                ' The name is uppercased here, but normalizzaDati re-cases it
                                ' according to chkUpper, so this case is not the final one.
                                richiesta.NomeCanale = Nome_can.ToUpperInvariant
                                ' TV (1, HD 25) gets 0, radio (2) 1 and data (100) 2.
                                richiesta.typeCanale = If(tipo_can = 2, 1, If(tipo_can = 100, 2, 0))

                                ' The first video token gets a leading "0", so "512" is stored as
                                ' "0512" and an empty token as "0".
                                If VPID Is Nothing Then
                                    richiesta.VPID = 0
                                Else
                                    richiesta.VPID = "0" & VPID(0)
                                End If

                                If APID Is Nothing Then
                                    richiesta.Audio_pid = "0;0"
                                    richiesta.Audio_Lang = ";"
                                    richiesta.Audio_type = ";"
                                Else
                                    richiesta.Audio_pid = ""
                                    richiesta.Audio_Lang = ""
                                    richiesta.Audio_type = ""

                                    ' A single token means one track without a language: "101"
                                    ' gives pid "101;", language ";" and type "MPEG2;", while
                                    ' "102:AC3" gives type "AC3;".
                                    If APID.Length = 1 Then
                                        Dim Listaaudio As String() = Split(APID(0) & ":", ":")
                                        richiesta.Audio_pid &= Listaaudio(0) & ";"
                                        richiesta.Audio_Lang &= ";"
                                        richiesta.Audio_type &= If(Listaaudio(1) = "", "MPEG2", "AC3") & ";"
                                    Else
                                        ' Tokens are read in pairs, a PID followed by an optional
                                        ' language; each PID is split on ":" after a ":" is
                                        ' appended, so a second part that is not empty marks the
                                        ' track as AC3.
                                        For j = 0 To APID.Length - 1 Step 2
                                            Dim Listaaudio As String() = Split(APID(j) & ":", ":")

                                            richiesta.Audio_pid &= Listaaudio(0) & ";"
                                            ' When the next token is missing or numeric it is
                                            ' another PID, not a language: the language slot is
                                            ' left empty and j is decreased, so Step 2 advances by
                                            ' only one and that PID is read next.
                                            If j + 1 >= APID.Length OrElse IsNumeric(APID(j + 1)) Then
                                                richiesta.Audio_Lang &= ";"
                                                ' Trace for tokens "101", "ita", "102:AC3": j=0
                                                ' gives pid 101 with language ita; j=2 gives pid
                                                ' 102, finds no next token and drops j to 1, so the
                                                ' loop ends at j=3 with "101;102;", "ita;;" and
                                                ' "MPEG2;AC3;".
                                                j -= 1
                                            Else
                                                richiesta.Audio_Lang &= APID(j + 1) & ";"
                                            End If

                                            richiesta.Audio_type &= If(Listaaudio(1) = "", "MPEG2", "AC3") & ";"
                                        Next
                                    End If

                                End If

                                richiesta.Audio_Lang = richiesta.Audio_Lang.ToUpper
                                ' The count is the number of ";"-separated pieces minus the empty
                                ' piece after the last ";", so "101;102;" gives 3 - 1 = 2.
                                richiesta.Audio_num = Split(richiesta.Audio_pid, ";").Length - 1

                                richiesta.PCRPID = PCR
                                ' The TP_Ch cell is stored as the PMT PID and the PCR cell as the
                                ' PCR PID.
                                richiesta.PMTPID = TP_Ch

                                richiesta.decodifica = TraduciCodifche(Crypt)
                                richiesta.SID = SID_Ch

                                ' Only type 25 is HD; the radio flags below depend on type 2
                                ' alone, so data rows (100) are flagged as TV.
                                richiesta.HD = If(tipo_can = 25, 1, 0)
                                If tipo_can = 2 Then
                                    richiesta.TV = 0
                                    richiesta.radio = 1
                                Else
                                    richiesta.TV = 1
                                    richiesta.radio = 0
                                End If

                                ' The raw type is kept here, so Servicetype is 1, 2, 25 or 100 in
                                ' this extractor.
                                richiesta.Servicetype = tipo_can
                                ' The namespace is computed after position, frequency, NID and TID
                                ' have been set, since it is derived from those four values.
                                richiesta.NameSpaces = CalculateNamespace(richiesta.satPos, richiesta.frequency, richiesta.NID, richiesta.TID)

                                '#################################################################################################
                                normalizzaDati(richiesta)
                                '#################################################################################################

                                If Not chkRADIO.Checked And richiesta.radio Then
                                    ' With the radio box unchecked a radio channel is not added
                                    ' and the radio counter is set to 0.
                                    totradio = 0
                                    ' Continue For skips the Add and the totrec increment, so
                                    ' totrec counts only channels actually imported.
                                    Continue For
                                End If
                                If Not chkTV.Checked And richiesta.TV Then
                                    tottv = 0
                                    Continue For
                                End If

                                'Importazione canale nella struttura
                                tb_listaCanali_Import.Add(richiesta)
                                ' totrec counts imported channels; tottv, totradio and totdati
                                ' were already raised when the row was read.
                                totrec += 1
                            Catch ex As Exception
                            End Try
                        Next


                    End If

                End If

                ' Called once per transponder block, so the form can repaint during a long page.
                Application.DoEvents()
            Next

        End If


    End Sub

    ''' <summary>
    ''' Scrapes one satellite page of a different layout. The transponder table is taken from its
    ''' table start marker to the satend div and split at each 'td rowspan="'; each piece is one
    ''' transponder, and its channels are separated by the end of the LOG link. Tags are turned into
    ''' commas by EstraiTestoDaHTML2, so each field is read by its fixed position in the comma list.
    ''' A local id_can shadows the form field, so channel ids in this extractor restart at 0 for
    ''' every satellite.
    ''' </summary>
    Private Sub EstrazioneSatChart(url As String, ByRef totrec As Integer, ByRef tottv As Integer, ByRef totradio As Integer, ByRef totdati As Integer, longitude As Integer, nomeSat As String)
        Dim id_sat As Integer = -1
        Dim id_can As Integer = -1
        Dim frequency As Int64 = 0
        Dim polarization As String = ""
        Dim nome_provider As String = ""
        Dim nome_canale As String = ""
        Dim symbol_rate As Int64 = 0
        Dim sid As Integer = 0
        Dim vpid As Integer = 0
        Dim apid As String = ""
        Dim onid As Integer = 0
        Dim tid As Integer = 0
        Dim FEC As String = ""
        Dim apid_lang As String = ""
        Dim apid_codec As String = ""
        Dim modulation As String = ""
        Dim standardTr As String = ""
        Dim PCR As Integer = 0
        Dim TP As Integer = 0
        Dim id_tipo As Integer

        ' Counters are zeroed at the start, so they describe this satellite only after the call.
        totrec = 0
        tottv = 0
        totradio = 0
        totdati = 0

        Application.DoEvents()

        Dim html As String = GetHtmlPageSource(url)

        If html <> "False" Then

            ' InStr is 1-based and returns 0 when the table marker is absent, in which case
            ' nothing is imported for this satellite.
            Dim indstart = InStr(1, html, "<table border=" & Chr(34) & "1" & Chr(34) & " class=" & Chr(34) & "tabelka_sat1" & Chr(34) & ">")
            If indstart <> 0 Then
                Dim indend = InStr(indstart, html, "<div class=" & Chr(34) & "satend" & Chr(34) & ">")
                ' A centred, bold, underlined font tag is replaced with ",INFO INIZIOTP," before
                ' the split, so that text becomes extra comma-separated fields in the pieces.
                Dim datiPrinc As String() = Split(Replace(Mid(html, indstart, indend - indstart), "<center><b><u><font size=" & Chr(34) & "2" & Chr(34) & ">", ",INFO INIZIOTP,"), "td rowspan=" & Chr(34))

                For i = 1 To datiPrinc.Length - 1
                    ' The last piece after the final LOG marker holds no channel, which is why the
                    ' channel loop below stops at Length - 2.
                    Dim datiCan As String() = Split(datiPrinc(i), "<i>LOG</I></a></b></td></tr>")

                    ' After tags become commas the transponder header is read by position: 2
                    ' standard/modulation, 6 frequency, 7 polarization, 8 symbol rate, 9 FEC, 15
                    ' TID and 16 NID.
                    Dim listadr = Split(EstraiTestoDaHTML2(datiCan(0)), ",")
                    ' Unit text and the letters V, H, L and R are removed before conversion, so
                    ' "11766V" or "11766 MHz" both become 11766.
                    frequency = CInt(Replace(listadr(6), "MHz", "").Replace("V", "").Replace("H", "").Replace("L", "").Replace("R", ""))
                    polarization = Replace(listadr(7), "pol.", "").Trim()
                    ' "27500 kS/s" loses its unit and converts to 27500; the record later stores
                    ' 27500000.
                    symbol_rate = CInt(Replace(listadr(8), "kS/s", ""))
                    FEC = listadr(9).Trim()
                    tid = listadr(15)
                    ' Dashes are removed from the NID text before it is converted to Integer.
                    onid = Replace(listadr(16), "-", "")

                    ' A field such as "DVB-S2/8PSK" splits into standard "DVB-S2" and modulation
                    ' "8PSK".
                    Dim listapid As String() = Split(listadr(2), "/")
                    modulation = listapid(1).ToUpper
                    standardTr = listapid(0).ToUpper

                    Dim tmp_sat As New ListaSatelliti

                    ' Transponder ids are local and restart at 0 for each satellite.
                    id_sat += 1
                    tmp_sat.id = id_sat
                    tmp_sat.SatName = nomeSat
                    tmp_sat.flags = 0
                    tmp_sat.position = longitude

                    tmp_sat.frequency = frequency * 1000
                    tmp_sat.symbol_rate = symbol_rate * 1000
                    tmp_sat.polarization = polarization
                    tmp_sat.fec_inner = FEC
                    tmp_sat.inversion = "AUTO"
                    tmp_sat.modulation = "AUTO"
                    tmp_sat.system = String.Empty
                    tmp_sat.pilot = String.Empty
                    tmp_sat.rolloff = String.Empty
                    tmp_sat.lnb_power = 0
                    tmp_sat.lnb_type = "Universal"
                    tmp_sat.toneburst = False
                    tmp_sat.k22 = False
                    tmp_sat.v12 = True
                    tmp_sat.lnb_low = 9750
                    tmp_sat.lnb_high = 10600
                    tmp_sat.TID = tid
                    tmp_sat.NID = onid
                    tmp_sat.BandWidth = String.Empty
                    tmp_sat.CodeRateHP = String.Empty
                    tmp_sat.CodeRateLP = String.Empty
                    tmp_sat.TrasmissionMode = String.Empty
                    tmp_sat.GuardInterval = String.Empty
                    tmp_sat.HierarchyInformation = String.Empty
                    tmp_sat.MODD = -1
                    tmp_sat.TpFTAflag = String.Empty
                    tb_listaSatelliti_Import.Add(tmp_sat)

                    'dettaglio canale

                    For j = 0 To datiCan.Length - 2
                        ' Channel cells are found by a td bgcolor prefix; six colours are tried in
                        ' turn until a split gives at least 8 pieces, and any error reading the
                        ' row falls into the empty Catch, which drops only that row.
                        Try
                            Dim listadc = Split(datiCan(j), "<td bgcolor=" & Chr(34) & "#FFCC99")
                            If listadc.Length < 8 Then
                                listadc = Split(datiCan(j), "<td bgcolor=" & Chr(34) & "#FFFFCC")
                                If listadc.length < 8 Then
                                    listadc = Split(datiCan(j), "<td bgcolor=" & Chr(34) & "#FFFF99")
                                    If listadc.length < 8 Then
                                        listadc = Split(datiCan(j), "<td bgcolor=" & Chr(34) & "#99CCFF")
                                        If listadc.length < 8 Then
                                            listadc = Split(datiCan(j), "<td bgcolor=" & Chr(34) & "#CCFFCC")
                                            If listadc.length < 8 Then
                                                listadc = Split(datiCan(j), "<td bgcolor=" & Chr(34) & "#99FF99")
                                            End If
                                        End If
                                    End If
                                End If
                            End If

                            ' Piece 1 is the first cell; the name is field 4 and the provider
                            ' field 9 of its comma list.
                            Dim listafr As String() = Split(EstraiTestoDaHTML2(listadc(1)), ",")
                            '--------------------------------------------------------------------------
                            id_tipo = If(InStr(listadc(1), "tv.gif") > 1, 1, If(InStr(listadc(1), "data.gif") > 1, 3, 2))
                            ' The type was taken from the icon in the same cell: tv.gif gives 1,
                            ' data.gif gives 3 and anything else counts as radio (2).
                            nome_canale = listafr(4).Trim()
                            nome_provider = listafr(9).Trim()
                            If id_tipo = 1 Then
                                tottv += 1
                            End If
                            If id_tipo = 2 Then
                                totradio += 1
                            End If
                            If id_tipo = 3 Then
                                totdati += 1
                            End If

                            ' Piece 3 holds the ids: field 3 is the SID, 6 the PMT PID and 8 the
                            ' PCR PID, each converted to Integer on assignment.
                            Dim lista2 = Split(EstraiTestoDaHTML2(listadc(3)), ",")
                            sid = lista2(3)
                            TP = lista2(6)
                            PCR = lista2(8)

                            ' Piece 4 holds the video data; with 5 or fewer fields the VPID is 0,
                            ' otherwise field 9 is used.
                            Dim lista4 = Split(EstraiTestoDaHTML2(listadc(4)), ",")
                            If lista4.length > 5 Then
                                Dim CodifTitle = lista4(5).Trim.ToUpper()
                                vpid = lista4(9)
                            Else
                                vpid = 0
                            End If

                            Dim lista5 = Split(EstraiTestoDaHTML2(listadc(5)), ",")
                            apid = ""
                            apid_lang = ""
                            apid_codec = ""
                            ' Audio tracks repeat every 20 fields from field 5: codec at 5, PID at
                            ' 9 and language at 13, plus 20 per extra track, so 25 fields give one
                            ' track and 45 give two.
                            If lista5.length > 5 Then
                                For k As Integer = 1 To (lista5.Length - 5) / 20
                                    apid_codec &= lista5(5 + ((k - 1) * 20)).Trim.ToUpper & ";"
                                    ' CInt followed by ToString drops padding and leading zeros,
                                    ' so " 0101 " is stored as "101".
                                    apid &= CInt(lista5(9 + ((k - 1) * 20))).ToString() & ";"
                                    apid_lang &= lista5(13 + ((k - 1) * 20)).Trim.ToUpper & ";"
                                Next
                            Else
                                ' With no audio data the channel gets PID "0;" and empty codec and
                                ' language slots.
                                apid_codec = ";"
                                apid = "0" & ";"
                                apid_lang = ";"
                            End If

                            Application.DoEvents()

                            'elabora dettaglio canale
                            Dim richiesta2 As New ListaCanali
                            id_can += 1
                            richiesta2.id = id_can

                            richiesta2.NomeSatellite = nomeSat
                            richiesta2.satPos = longitude

                            ' Data (3) is stored as service type 100; TV and radio keep 1 and 2.
                            richiesta2.Servicetype = If(id_tipo > 2, 100, id_tipo)

                            richiesta2.frequency = frequency * 1000
                            richiesta2.Polarization = polarization.ToUpper
                            richiesta2.SymRate = symbol_rate * 1000
                            richiesta2.FEC = FEC
                            richiesta2.Modulation = modulation.ToUpper
                            richiesta2.StandardTrasm = standardTr.ToUpper
                            richiesta2.Provider = nome_provider

                            richiesta2.typeCanale = id_tipo - 1  'TV=0,RADIO=1,DATI=2
                            richiesta2.NID = onid
                            richiesta2.TID = tid

                            richiesta2.NomeCanale = nome_canale
                            richiesta2.PMTPID = TP
                            richiesta2.PCRPID = PCR
                            richiesta2.VPID = vpid

                            'audio

                            richiesta2.Audio_pid = apid.ToString
                            ' The audio strings are already ";"-terminated per track, as the other
                            ' extractors produce them, so normalizzaDati treats all three the same
                            ' way.
                            richiesta2.Audio_Lang = apid_lang
                            richiesta2.Audio_type = apid_codec
                            ' Count is the number of ";" pieces, so "101;102;" gives 3 - 1 = 2
                            ' tracks.
                            richiesta2.Audio_num = Split(richiesta2.Audio_pid, ";").Count - 1

                            richiesta2.SID = sid
                            ' This extractor has no encryption field, so decodifica is always the
                            ' text "NULL".
                            richiesta2.decodifica = "NULL"

                            ' Only radio rows (2) are flagged as radio; data rows are flagged as
                            ' TV.
                            If id_tipo = 2 Then
                                richiesta2.TV = False
                                richiesta2.radio = True
                            Else
                                richiesta2.radio = False
                                richiesta2.TV = True
                            End If

                            ' Computed after position, frequency, NID and TID are set, as in the
                            ' other extractors.
                            richiesta2.NameSpaces = CalculateNamespace(richiesta2.satPos, richiesta2.frequency, richiesta2.NID, richiesta2.TID)

                            '#################################################################################################
                            normalizzaDati(richiesta2)
                            '#################################################################################################

                            If Not chkRADIO.Checked And richiesta2.radio Then
                                ' With the radio box unchecked the channel is skipped and the
                                ' radio counter is set to 0.
                                totradio = 0
                                Continue For
                            End If
                            If Not chkTV.Checked And richiesta2.TV Then
                                tottv = 0
                                Continue For
                            End If

                            'Importazione canale nella struttura
                            tb_listaCanali_Import.Add(richiesta2)
                            ' Only channels that passed both check-box filters are counted in
                            ' totrec.
                            totrec += 1

                        Catch ex As Exception
                        End Try
                    Next
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Scrapes one satellite page of a third layout. The page is cut between the first td with
    ''' class center and the following td with class right, then split into transponder groups at
    ''' 'class="index group_tr"'. In each group the piece before the first channel row holds the
    ''' transponder fields in fixed div positions, and each following piece is one channel row read
    ''' by td position. This extractor adds channel records only; it creates no ListaSatelliti
    ''' entries.
    ''' </summary>
    Private Sub EstrazioneSatBeams(url As String, ByRef totrec As Integer, ByRef tottv As Integer, ByRef totradio As Integer, ByRef totdati As Integer, longitude As Integer, nomeSat As String)
        Dim MyWebRequest As WebRequest = WebRequest.Create(url)

        totrec = 0
        Application.DoEvents()

        ' As elsewhere, the text "False" signals a failed fetch and skips parsing.
        Dim html As String = GetHtmlPageSource(url)

        If html <> "False" Then

            html = SpecialEntityCode(html)

            Dim frequency = ""
            Dim polarization = ""
            Dim modulation = ""
            Dim symbol_rate = ""
            Dim fec = ""
            Dim codec = ""
            Dim provider = ""
            Dim onid = ""
            Dim tid = ""
            Dim satellite = ""

            Dim nomecan = ""
            Dim typecan = ""
            Dim codecAudio = ""
            Dim hd = ""
            Dim lingua = ""
            Dim codif = ""
            Dim pcr = ""
            Dim Sid = ""
            Dim vpid = ""
            Dim pid() As String = New String(30) {}
            Dim Lang() As String = New String(30) {}
            Dim extraApid As String() = New String(30) {}

            ' Positions are found in a lowercased copy and then applied to the original text with
            ' Mid, which works because ToLower keeps the text the same length.
            Dim pos_Start As Integer = InStr(1, html.ToLower, "<td class=" & Chr(34) & "center" & Chr(34) & ">")
            Dim pos_stop As Integer = InStr(pos_Start, html.ToLower, "<td class=" & Chr(34) & "right" & Chr(34) & ">")
            ' Element 0 is the text before the first group and is skipped by the loop starting at
            ' 1.
            Dim pagina As String() = Split(Mid(html, pos_Start, pos_stop - pos_Start), "class=" & Chr(34) & "index group_tr" & Chr(34))
            For i = 1 To pagina.Length - 1

                ' div1(0) is the transponder header; div1(1) onward are its channel rows.
                Dim div1 As String() = Split(pagina(i), "class=" & Chr(34) & "index class_tr group-")
                ' Pieces are cut at "<div", so "<" is put back before tag stripping; name,
                ' frequency, polarization, symbol rate, FEC, satellite, modulation and codec sit
                ' in pieces 3 to 11, with piece 9 unused.
                Dim divtv As String() = Split(div1(0), "<div")
                nomecan = NormalizzaSTR(EstraiTestoDaHTML("<" & divtv(3)))
                frequency = NormalizzaSTR(EstraiTestoDaHTML("<" & divtv(4)))
                polarization = NormalizzaSTR(EstraiTestoDaHTML("<" & divtv(5)))
                symbol_rate = NormalizzaSTR(EstraiTestoDaHTML("<" & divtv(6)))
                fec = NormalizzaSTR(EstraiTestoDaHTML("<" & divtv(7)))
                satellite = NormalizzaSTR(EstraiTestoDaHTML("<" & divtv(8)))
                modulation = NormalizzaSTR(EstraiTestoDaHTML("<" & divtv(10)))
                codec = NormalizzaSTR(EstraiTestoDaHTML("<" & divtv(11)))

                ' Parentheses and slashes are removed from piece 12 before it is split at "<span",
                ' leaving provider in piece 1, TID in 3 and NID in 5.
                divtv(12) = Replace(Replace(Replace(divtv(12), "(", ""), ")", ""), "/", "")
                Dim divtv2() As String = Split(divtv(12), "<span")
                If divtv2.Length > 1 Then
                    provider = NormalizzaSTR(EstraiTestoDaHTML("<" & divtv2(1)))
                Else
                    provider = ""
                End If


                If divtv2.Length > 4 Then
                    tid = NormalizzaSTR(EstraiTestoDaHTML("<" & divtv2(3)))
                    onid = NormalizzaSTR(EstraiTestoDaHTML("<" & divtv2(5)))
                Else
                    ' Assigning 0 to these String variables stores "0" when the header has too few
                    ' span pieces.
                    tid = 0
                    onid = 0
                End If

                For j = 1 To div1.Length - 1
                    ' Each channel row is read by td position: 2 language, 3 name, 4 type, 5
                    ' encryption, 6 PCR, 7 HD mark, 8 audio codec, 9 video PID, 10 audio PIDs, 11
                    ' SID.
                    Dim listadc = Split(div1(j), "<td")
                    lingua = NormalizzaSTR(EstraiTestoDaHTML("<" & listadc(2)))
                    nomecan = NormalizzaSTR(EstraiTestoDaHTML("<" & listadc(3)))
                    typecan = NormalizzaSTR(EstraiTestoDaHTML("<" & listadc(4)))
                    codif = NormalizzaSTR(EstraiTestoDaHTML("<" & listadc(5)))
                    pcr = NormalizzaSTR(EstraiTestoDaHTML("<" & listadc(6)))
                    hd = NormalizzaSTR(EstraiTestoDaHTML("<" & listadc(7)))
                    codecAudio = NormalizzaSTR(EstraiTestoDaHTML("<" & listadc(8)))
                    vpid = NormalizzaSTR(EstraiTestoDaHTML("<" & listadc(9)))

                    ' "<br />" separators become spaces, so every audio PID or language is its own
                    ' token for the pair parsing below.
                    extraApid = Split(NormalizzaSTR(EstraiTestoDaHTML("<td" & Replace(listadc(10).ToLower, "<br />", " "))), " ")

                    Sid = NormalizzaSTR(EstraiTestoDaHTML("<" & listadc(11)))

                    Dim aPID As String = ""
                    Dim aLang As String = ""
                    Dim aType As String = ""

                    'PULIZIA E RIORGANIZZAZIONE APID,ALANG,ATYPE... 
                    If extraApid.Length = 1 Then
                        Dim Listaaudio As String() = Split(extraApid(0) & ":", ":")
                        aPID &= Listaaudio(0) & ";"
                        aLang &= ";"
                        aType &= If(Listaaudio(1) = "", "MPEG2", "AC3") & ";"
                    Else
                        For k = 0 To extraApid.Length - 1 Step 2
                            Dim Listaaudio As String() = Split(extraApid(k) & ":", ":")

                            aPID &= Listaaudio(0) & ";"
                            If k + 1 >= extraApid.Length OrElse IsNumeric(extraApid(k + 1)) Then
                                aLang &= ";"
                                k -= 1
                            Else
                                aLang &= extraApid(k + 1) & ";"
                            End If

                            aType &= If(Listaaudio(1) = "", "MPEG2", "AC3") & ";"
                        Next

                    End If

                    '-------------------------------------------------------------------------------------------------------
                    Dim richiesta3 As New ListaCanali

                    ' The form-level counter is used, so ids keep rising across satellites in one
                    ' download.
                    id_can += 1
                    ' The satellite name comes from the page's own satellite field, not from the
                    ' nomeSat argument.
                    richiesta3.NomeSatellite = satellite
                    richiesta3.id = id_can
                    richiesta3.satPos = longitude
                    ' frequency and symbol_rate are text here; multiplying converts them, so
                    ' "11766" becomes 11766000.
                    richiesta3.frequency = frequency * 1000
                    richiesta3.Polarization = polarization.ToUpper
                    richiesta3.SymRate = symbol_rate * 1000
                    richiesta3.FEC = fec
                    richiesta3.Modulation = modulation.ToUpper
                    richiesta3.StandardTrasm = codec.ToUpper
                    richiesta3.Provider = provider
                    richiesta3.NID = onid
                    richiesta3.TID = tid

                    richiesta3.NomeCanale = nomecan.ToUpperInvariant
                    ' "TV" maps to 0 and any other type text to 1, which also decides which of the
                    ' two counters is raised.
                    richiesta3.typeCanale = If(typecan = "TV", 0, 1)
                    If typecan = "TV" Then
                        tottv += 1
                    Else
                        totradio += 1
                    End If
                    '---------------------------------------------------------------------------------------------

                    If vpid Is Nothing Then
                        richiesta3.VPID = 0
                    Else
                        ' The video PID text gets a leading "0", so an empty cell is stored as
                        ' "0".
                        richiesta3.VPID = "0" & vpid
                    End If

                    If extraApid Is Nothing Then
                        richiesta3.Audio_pid = "0;0"
                        richiesta3.Audio_Lang = ";"
                        richiesta3.Audio_type = ";"
                    Else
                        richiesta3.Audio_pid = ""
                        richiesta3.Audio_Lang = ""
                        richiesta3.Audio_type = ""
                        ' Same pair parsing as in EstrazioneDatiKing: a numeric token following a
                        ' PID is treated as the next PID, not as a language.
                        If extraApid.Length = 1 Then
                            Dim Listaaudio As String() = Split(extraApid(0) & ":", ":")
                            richiesta3.Audio_pid &= Listaaudio(0) & ";"
                            richiesta3.Audio_Lang &= ";"
                            richiesta3.Audio_type &= If(Listaaudio(1) = "", "MPEG2", "AC3") & ";"
                        Else
                            For x = 0 To extraApid.Length - 1 Step 2
                                Dim Listaaudio As String() = Split(extraApid(x) & ":", ":")

                                richiesta3.Audio_pid &= Listaaudio(0) & ";"
                                If x + 1 >= extraApid.Length OrElse IsNumeric(extraApid(x + 1)) Then
                                    richiesta3.Audio_Lang &= ";"
                                    x -= 1
                                Else
                                    richiesta3.Audio_Lang &= extraApid(x + 1) & ";"
                                End If

                                richiesta3.Audio_type &= If(Listaaudio(1) = "", "MPEG2", "AC3") & ";"
                            Next
                        End If

                    End If

                    richiesta3.Audio_Lang = richiesta3.Audio_Lang.ToUpper
                    richiesta3.Audio_num = Split(richiesta3.Audio_pid, ";").Length - 1

                    ' PCR and PMT PIDs are not read from this page layout and are stored as 0.
                    richiesta3.PCRPID = 0
                    richiesta3.PMTPID = 0

                    richiesta3.SID = Sid
                    ' HD only for the exact text "HD"; radio only for "R", so a type that is
                    ' neither "TV" nor "R" ends with both flags 0 although it was counted as
                    ' radio.
                    richiesta3.HD = If(hd = "HD", 1, 0)
                    richiesta3.TV = If(typecan = "TV", 1, 0)
                    richiesta3.radio = If(typecan = "R", 1, 0)
                    ' This extractor stores service type 0 or 1, unlike the other two, which store
                    ' their type codes.
                    richiesta3.Servicetype = If(typecan = "TV", 0, 1)

                    richiesta3.NameSpaces = CalculateNamespace(richiesta3.satPos, richiesta3.frequency, richiesta3.NID, richiesta3.TID)

                    '#################################################################################################
                    normalizzaDati(richiesta3)
                    '#################################################################################################

                    tb_listaCanali_Import.Add(richiesta3)


                    ' Every parsed row is added and counted.
                    totrec += 1
                Next
            Next

        End If
    End Sub

    ''' <summary>
    ''' Cleans one channel record in place, since the argument is ByRef, and always returns True.
    ''' Order matters: the transmission standard is fixed first and then drives the modulation, and
    ''' audio strings are trimmed and de-duplicated before the special AAC and empty cases are
    ''' matched exactly.
    ''' </summary>
    Function normalizzaDati(ByRef riga As ListaCanali) As Boolean
        Dim rec_newMod = 0
        Dim rec_newTrasm = 0
        Dim rec_newNID = 0
        Dim rec_newSID = 0
        Dim rec_newTID = 0
        Dim rec_newPCRPID = 0
        Dim rec_newPMTPID = 0

        Dim rec_newaudiopid = 0
        Dim rec_newaudiotype = 0
        Dim rec_newaudioLang = 0

        Dim rec_newaudioLang1 = 0
        Dim rec_newaudioLang2 = 0
        Dim rec_newaudioLang3 = 0


        ' ToTitleCase leaves words that are entirely upper case unchanged, so the name is
        ' lowercased first: "RAI UNO" becomes "Rai Uno".
        If chkUpper.Checked = False Then
            riga.NomeCanale = tInfo.ToTitleCase(riga.NomeCanale.ToLower())
        Else
            riga.NomeCanale = riga.NomeCanale.ToUpper()
        End If

        riga.Modulation = Trim(riga.Modulation)
        riga.FEC = Trim(riga.FEC)

        riga.Audio_pid = Trim(riga.Audio_pid)
        riga.Audio_Lang = Trim(riga.Audio_Lang)
        riga.Audio_type = Trim(riga.Audio_type)

        riga.frequency = riga.frequency
        riga.SymRate = riga.SymRate

        ' Any standard other than "DVB-S" or "DVB-S2" is replaced using the modulation: 8PSK gives
        ' DVB-S2, anything else DVB-S.
        If riga.StandardTrasm <> "DVB-S" And riga.StandardTrasm <> "DVB-S2" Then
            riga.StandardTrasm = "DVB-S"
            If riga.Modulation = "QPSK" Then
                riga.StandardTrasm = "DVB-S"
            End If
            If riga.Modulation = "8PSK" Then
                riga.StandardTrasm = "DVB-S2"
            End If
            rec_newTrasm += 1
        End If
        ' The block above leaves the standard as DVB-S or DVB-S2, so an unknown modulation always
        ' becomes QPSK or 8PSK: "16APSK" with DVB-S2 becomes "8PSK".
        If riga.Modulation <> "QPSK" And riga.Modulation <> "8PSK" Then
            If riga.StandardTrasm = "DVB-S" Then
                riga.Modulation = "QPSK"
            End If
            If riga.StandardTrasm = "DVB-S2" Then
                riga.Modulation = "8PSK"
            End If
            rec_newMod += 1
        End If
        ' Non-numeric ids and PIDs, including empty text, are replaced with 0 here and in the
        ' checks below.
        If Not IsNumeric(riga.NID) Then
            riga.NID = 0
            rec_newNID += 1
        End If

        If Not IsNumeric(riga.SID) Then
            riga.SID = 0
            rec_newSID += 1
        End If

        If Not IsNumeric(riga.TID) Then
            riga.TID = 0
            rec_newTID += 1
        End If

        If Not IsNumeric(riga.PCRPID) Then
            riga.PCRPID = 0
            rec_newPCRPID += 1
        End If

        If Not IsNumeric(riga.PMTPID) Then
            riga.PMTPID = 0
            rec_newPMTPID += 1
        End If

        ' One pass of Replace joins doubled separators, so "0;;101;" becomes "0;101;".
        riga.Audio_pid = Replace(riga.Audio_pid, ";;", ";")

        ' When AAC appears in the language slot it is moved to the type; only these three exact
        ' strings are handled.
        If riga.Audio_Lang = "AAC;" Then
            riga.Audio_type = "AAC;"
            riga.Audio_Lang = ";"
            rec_newaudioLang1 += 1
        End If
        If riga.Audio_Lang = "AAC;AAC;" Then
            riga.Audio_type = "AAC;AAC;"
            riga.Audio_Lang = ";;"
            rec_newaudioLang2 += 1
        End If
        If riga.Audio_Lang = "AAC;;AAC;" Then
            riga.Audio_type = "AAC;AAC;"
            riga.Audio_Lang = ";;"
            rec_newaudioLang3 += 1
        End If

        ' An empty or separator-only PID list becomes a single track with PID 0.
        If riga.Audio_pid = ";" Or riga.Audio_pid = "" Then
            riga.Audio_pid = "0;"
            rec_newaudiopid += 1
        End If

        If riga.Audio_type = "" Then
            riga.Audio_type = ";"
        End If

        If riga.Audio_Lang = "" Then
            riga.Audio_Lang = ";"
        End If

        If riga.Audio_pid = ";;" Then
            riga.Audio_pid = "0;0;"
            rec_newaudiotype += 1
        End If

        ' A PID list that is not numeric once the separators are removed is read as a PID followed
        ' by a 3-letter language: "101eng;" gives Audio_pid "101;", Audio_Lang "ENG;" and
        ' Audio_num 1, while a non-numeric PID part gives "0;".
        If Not IsNumeric(Replace(riga.Audio_pid, ";", "")) Then
            Dim appo As String = Replace(riga.Audio_pid, ";", "")
            Dim appo1 As String = ""
            Dim appo2 As String = ""
            Dim appo3 As String = Strings.Right(appo, 3)
            Dim appo4 As String = Strings.Left(appo, appo.Length - 3)
            If IsNumeric(appo4) Then
                appo1 &= appo4 & ";"
            Else
                appo1 &= "0" & ";"
            End If
            If IsNumeric(appo3) = False Then
                appo2 &= appo3 & ";"
            End If
            riga.Audio_pid = appo1
            riga.Audio_Lang = appo2.ToUpper
            riga.Audio_num = 1

            rec_newaudioLang += 1
        End If

        Return True


    End Function

    ''' <summary>
    ''' Removes square brackets and CR-LF pairs, applies the regular expression and trims the ends;
    ''' lone line feeds are not handled here, but SpecialEntityCode removes them from the page
    ''' beforehand.
    ''' </summary>
    Function NormalizzaSTR(ByVal testo As String) As String
        testo = Replace(testo, "[", "")
        testo = Replace(testo, "]", "")
        testo = Replace(testo, vbCrLf, "")

        If testo IsNot Nothing Then
            testo = Regex.Replace(testo, "s/\s\+\S*(.\+)\S*\s\+/ /g", String.Empty)
        End If
        testo = Trim(testo)
        Return testo
    End Function

    ''' <summary>
    ''' Removes every tag and keeps only the text, so '&lt;td class="x"&gt;123&lt;/td&gt;' becomes
    ''' "123".
    ''' </summary>
    Function EstraiTestoDaHTML(ByVal HTML As String) As String
        Return Regex.Replace(HTML, "<[^>]*>", "")
    End Function
    ''' <summary>
    ''' Decodes entities and turns each tag into a comma, so
    ''' "&lt;td&gt;11766&lt;/td&gt;&lt;td&gt;V&lt;/td&gt;" becomes ",11766,,V," and splitting on
    ''' commas puts the values at fixed positions 1 and 3.
    ''' </summary>
    Function EstraiTestoDaHTML2(ByVal HTML As String) As String
        Return Regex.Replace(SpecialEntityCode(HTML), "<[^>]*>", ",")
    End Function

    ''' <summary>
    ''' Downloads the whole page as text through the configured proxy with the default network
    ''' credentials; any exception is turned into the text "False", which every caller checks before
    ''' parsing.
    ''' </summary>
    Function GetHtmlPageSource(ByVal url As String) As String
        Dim myWebResponse As HttpWebResponse
        Dim mySourceReader As StreamReader
        Dim mystream As Stream
        Dim myWebRequest As WebRequest

        ' Creo una webrequest per visualizzare tutto l'html source
        Try
            myWebRequest = WebRequest.Create(url)
            myWebRequest.Proxy = myProxy
            myWebRequest.Credentials = CredentialCache.DefaultNetworkCredentials

            ' prendo la risposta
            myWebResponse = myWebRequest.GetResponse()
            ' Using disposes the response even though the method returns from inside the block.
            Using myWebResponse

                ' prendo la pagina
                mystream = myWebResponse.GetResponseStream()
                ' StreamReader detects the encoding from a byte order mark and otherwise reads
                ' UTF-8.
                mySourceReader = New StreamReader(mystream)

                ' leggo il contenuto 
                Using mySourceReader
                    Return mySourceReader.ReadToEnd()
                End Using
            End Using
        Catch
            ' Errors are not reported to the user; the extractor just imports nothing for that
            ' satellite.
            Return "False"
        End Try
    End Function

    ' <sintesi>
    ' Questo metodo va semplicemente a sostituire a stringa valorizzata con il carattere che 
    ' rappresenta il contenuto html della stringa.
    ' Esempio: 
    ' &amp; deve essere sostituito con &. 
    ' </sintesi>
    Function SpecialEntityCode(ByVal testo As String) As String
        ' Line feeds are removed first, so markers spanning lines can be found with plain string
        ' searches. &nbsp; is deleted rather than turned into a space, which can join adjacent
        ' words.
        testo = Replace(testo, vbLf, "")
        ' Each Replace is a literal, case-sensitive match over the whole text, so upper- and
        ' lower-case accented entities need separate lines, and entities not listed here, such as
        ' numeric ones, stay as written.
        testo = Replace(testo, "&quot;", Chr(34))
        testo = Replace(testo, "&amp;", "&")
        testo = Replace(testo, "&lt;", "<")
        testo = Replace(testo, "&gt;", ">")
        testo = Replace(testo, "&nbsp;", "")
        testo = Replace(testo, "&iexcl;", "¡")
        testo = Replace(testo, "&cent;", "¢")
        testo = Replace(testo, "&pound;", "£")
        testo = Replace(testo, "&curren;", "¤")
        testo = Replace(testo, "&yen;", "¥")
        testo = Replace(testo, "&brvbar;", "¦")
        testo = Replace(testo, "&sect;", "§")
        testo = Replace(testo, "&uml;", "¨")
        testo = Replace(testo, "&copy;", "©")
        testo = Replace(testo, "&ordf;", "ª")
        testo = Replace(testo, "&laquo;", "«")
        testo = Replace(testo, "&not", "¬")
        testo = Replace(testo, "&shy;" & vbTab, "¬")
        testo = Replace(testo, "&reg;", "®")
        testo = Replace(testo, "&macr;", "¯")
        testo = Replace(testo, "&deg;", "°")
        testo = Replace(testo, "&plusmn;", "±")
        testo = Replace(testo, "&sup2;", "²")
        testo = Replace(testo, "&sup3;", "³")
        testo = Replace(testo, "&acute;", "´")
        testo = Replace(testo, "&micro;", "µ")
        testo = Replace(testo, "&para;", "¶")
        testo = Replace(testo, "&middot;", "•")
        testo = Replace(testo, "&cedil;", "¸")
        testo = Replace(testo, "&sup1;", "¹")
        testo = Replace(testo, "&ordm;", "º")
        testo = Replace(testo, "&raquo;", "»")
        testo = Replace(testo, "&frac14;", "¼")
        testo = Replace(testo, "&frac12;", "½")
        testo = Replace(testo, "&frac34;", "¾")
        testo = Replace(testo, "&iquest;", "¿")
        testo = Replace(testo, "&Agrave;", "À")
        testo = Replace(testo, "&Aacute;", "Á")
        testo = Replace(testo, "&Acirc;", "Â")
        testo = Replace(testo, "&Atilde;", "Ã")
        testo = Replace(testo, "&Auml;", "Ä")
        testo = Replace(testo, "&Aring;", "Å")
        testo = Replace(testo, "&AElig;", "Æ")
        testo = Replace(testo, "&Ccedil;", "Ç")
        testo = Replace(testo, "&Egrave;", "È")
        testo = Replace(testo, "&Eacute;", "É")
        testo = Replace(testo, "&Ecirc;", "Ê")
        testo = Replace(testo, "&Euml;", "Ë")
        testo = Replace(testo, "&Igrave;", "Ì")
        testo = Replace(testo, "&Iacute;", "Í")
        testo = Replace(testo, "&Icirc;", "Î")
        testo = Replace(testo, "&Iuml;", "Ï")
        testo = Replace(testo, "&ETH;", "Ð")
        testo = Replace(testo, "&Ntilde;", "Ñ")
        testo = Replace(testo, "&Ograve;", "Ò")
        testo = Replace(testo, "&Oacute;", "Ó")
        testo = Replace(testo, "&Ocirc;", "Ô")
        testo = Replace(testo, "&Otilde;", "Õ")
        testo = Replace(testo, "&Ouml;", "Ö")
        testo = Replace(testo, "&times;", "×")
        testo = Replace(testo, "&Oslash;", "Ø")
        testo = Replace(testo, "&Ugrave;", "Ù")
        testo = Replace(testo, "&Uacute;", "Ú")
        testo = Replace(testo, "&Ucirc;", "Û")
        testo = Replace(testo, "&Uuml;", "Ü")
        testo = Replace(testo, "&Yacute;", "Ý")
        testo = Replace(testo, "&THORN;", "Þ")
        testo = Replace(testo, "&szlig;", "ß")
        testo = Replace(testo, "&agrave;", "à")
        testo = Replace(testo, "&aacute;", "á")
        testo = Replace(testo, "&acirc;", "â")
        testo = Replace(testo, "&atilde;", "ã")
        testo = Replace(testo, "&auml;", "ä")
        testo = Replace(testo, "&aring;", "å")
        testo = Replace(testo, "&aelig;", "æ")
        testo = Replace(testo, "&ccedil;", "ç")
        testo = Replace(testo, "&egrave;", "è")
        testo = Replace(testo, "&eacute;", "é")
        testo = Replace(testo, "&ecirc;", "ê")
        testo = Replace(testo, "&euml;", "ë")
        testo = Replace(testo, "&igrave;", "ì")
        testo = Replace(testo, "&iacute;", "í")
        testo = Replace(testo, "&icirc;", "î")
        testo = Replace(testo, "&iuml;", "ï")
        testo = Replace(testo, "&eth;", "ð")
        testo = Replace(testo, "&ntilde;", "ñ")
        testo = Replace(testo, "&ograve;", "ò")
        testo = Replace(testo, "&oacute;", "ó")
        testo = Replace(testo, "&ocirc;", "ô")
        testo = Replace(testo, "&otilde;", "õ")
        testo = Replace(testo, "&ouml;", "ö")
        testo = Replace(testo, "&divide;", "÷")
        testo = Replace(testo, "&oslash;", "ø")
        testo = Replace(testo, "&ugrave;", "ù")
        testo = Replace(testo, "&uacute;", "ú")
        testo = Replace(testo, "&ucirc;", "û")
        testo = Replace(testo, "&uuml;", "ü")
        testo = Replace(testo, "&yacute;", "ý")
        testo = Replace(testo, "&thorn;", "þ")
        testo = Replace(testo, "&yuml;", "ÿ")
        Return testo
    End Function

    ''' <summary>
    ''' Context menu commands that check or clear every row of the list at once.
    ''' </summary>
    Private Sub cmsSelezionaElementi_Click(sender As Object, e As EventArgs) Handles cmsSelezionaElementi.Click
        Me.olvListaServizi.CheckAll()
    End Sub

    Private Sub cmsDeselezionaElementi_Click(sender As Object, e As EventArgs) Handles cmsDeselezionaElementi.Click
        Me.olvListaServizi.UncheckAll()
    End Sub

    ''' <summary>
    ''' Dragging starts from the title label; the stored position is in the label's coordinates, not
    ''' the screen's.
    ''' </summary>
    Public Sub MoveForm_MouseDown(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseDown
        ' Se il pulsante premuto è il primo sinistro, ...
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' ... si può muovere la form,
            MoveForm = True
            ' il cursore si modifica,
            Me.Cursor = Cursors.NoMove2D
            ' si conserva la coordinata corrente del mouse.
            MoveForm_MousePosition = e.Location
        End If
    End Sub

    ''' <summary>
    ''' The form moves by the pointer's offset from the press point: press at (10,5) and move to
    ''' (14,7) to shift it by (4,2); the label moves with the form, so the pointer is back at (10,5)
    ''' relative to it.
    ''' </summary>
    Public Sub MoveForm_MouseMove(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseMove
        ' Se la coordinata del mouse lo consente, ...
        If MoveForm Then
            ' ... si sposta la form.
            Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)

        End If
    End Sub

    ''' <summary>
    ''' Releasing the left button ends the drag, so later mouse moves over the label no longer move
    ''' the form.
    ''' </summary>
    Public Sub MoveForm_MouseUp(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseUp
        ' Se il pulsante premuto è il primo sinistro, ...
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' ... non è più possibile muovere la Form
            MoveForm = False
            ' e il cursore torna ad essere quello normale
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub frmImportInternet_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Draws a one-pixel grey frame around the client area on every repaint, since the form has
        ' no standard border.
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)

    End Sub

    ''' <summary>
    ''' Closes without applying the download and leaves Tag as Nothing when the form is disposed.
    ''' </summary>
    Private Sub bt_close_Click(sender As Object, e As EventArgs) Handles bt_close.Click
        Me.Cursor = Cursors.Default

        Me.Tag = Nothing
        Me.Dispose()

    End Sub
End Class
