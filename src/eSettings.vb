' Edits a receiver's channel list and favourites. At load it reads registry settings, sets the
' proxy, language and fonts, runs a silent update check, and wires the three ObjectListViews with
' renderers, drag sources and drop sinks. CaricaGrigliaCanali fills the satellite and type
' filters, which choose the rows of tb_ListaCanaliGenerali shown in OlvListaCanali. Bouquets and
' their favourites both come from tb_ListaPreferiti: refresh_olvListaBouquet renumbers and lists
' the bouquets, and selecting one makes refresh_olvListaPreferiti show its favourites joined to
' channel data. The mouse handlers store pos_ListaBouquet and pos_ListaPreferiti, which are read
' back when the lists are rebuilt.
Imports Heijden
Imports BrightIdeasSoftware
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.IO
Imports Microsoft.Win32


Partial Public Class eSettings
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuStrip1_Strumenti_Telnet As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1_Strumenti_Analizer As System.Windows.Forms.Button
    Friend WithEvents cmsListaCanali_Streaming As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmsListaPreferiti_Streaming As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1_Strumenti_FTP As System.Windows.Forms.Button

    ''' <summary>
    ''' OpenSubKey yields Nothing when the key does not exist; eSettings_Load passes this field to
    ''' InizializzaRegistro before any value is read from it.
    ''' </summary>
    Dim regKey As RegistryKey = Registry.CurrentUser.OpenSubKey("eSettings+", True)
    Dim flag_canali_pref_Taglia As Boolean = True
    Dim flag_canali_pref_copia As Boolean = True
    ''' <summary>
    ''' Read on each mouse event over the favourites list to enable Incolla, so it starts False and
    ''' nothing can be pasted before a copy or cut.
    ''' </summary>
    Dim flag_canali_pref_Incolla As Boolean = False
    Dim flag_selectedindex As Integer = -1
    ''' <summary>
    ''' Text of the "all" entry, value 999, placed first in both filter combos.
    ''' </summary>
    Dim lng_tutti As String = ""
    ''' <summary>
    ''' color_select and color_base are taken from MenuStrip1_File during load.
    ''' </summary>
    Dim color_select As Color
    Dim color_base As Color
    ''' <summary>
    ''' Windows hit-test codes for the left and right window borders.
    ''' </summary>
    Private Const HTLEFT As Integer = 10
    Private Const HTRIGHT As Integer = 11

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Hides the Dati tool button as soon as the designer has created it.
        MenuStrip1_Strumenti_Dati.Visible = False
    End Sub

    Public Sub CaricaGrigliaCanali()
        ' Detached so that clearing, refilling and selecting index 0 do not run the channel filter
        ' on a half-filled combo; it is attached again once the combo is complete.
        RemoveHandler cbsatelliti.SelectedIndexChanged, AddressOf Me.cbSatelliti_SelectedIndexChanged

        ' Distinct drops repeated position and name pairs: two rows with the same position and
        ' name give one entry, while the same position with two names gives two.
        Dim dic = From tbapp1 In tb_ListaSatelliti Select tbapp1.position, tbapp1.SatName Distinct Order By position
        cbsatelliti.Items.Clear()
        cbsatelliti.DisplayMember = "key"
        cbsatelliti.ValueMember = "value"
        ' With "all" first, index 0 means no satellite filter.
        cbsatelliti.Items.Add(New DictionaryEntry(lng_tutti, 999))
        For Each ppip In dic
            cbsatelliti.Items.Add(New DictionaryEntry(ppip.SatName, ppip.position))
        Next
        ' Set while the handler is detached, so no filtering runs yet.
        cbsatelliti.SelectedIndex = 0

        AddHandler cbsatelliti.SelectedIndexChanged, AddressOf Me.cbSatelliti_SelectedIndexChanged


        'inserisco i TIPI CANALI nella combo principale
        Dim dicTipoFiltro = From tbapp1 In wtb_TipoCanale
        cbTipo.Items.Clear()
        cbTipo.DisplayMember = "key"
        cbTipo.ValueMember = "value"
        cbTipo.Items.Add(New DictionaryEntry(lng_tutti, 999))
        For Each tcanale In dicTipoFiltro
            cbTipo.Items.Add(New DictionaryEntry(tcanale.Descrizione, tcanale.key))
        Next
        ' Order matters: the bouquets are listed and the first one selected, which shows its
        ' favourites; selecting type 0 last fires the filter handler, which fills OlvListaCanali
        ' with satellite "all" and recounts the totals.
        refresh_olvListaBouquet()
        olvListaBouquet.SelectedIndex = 0
        ' Runs before the channel list is refilled, so its row count is the old one until the type
        ' selection below recounts it.
        TotaliElencoCanali()
        cbTipo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Shows in OlvListaCanali the channels of the satellite chosen in cbsatelliti and of the type
    ''' chosen in cbTipo (0 TV, 1 Radio, 2 IPTV); 999 is "all" in both.
    ''' </summary>
    Private Sub cbSatelliti_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbTipo.SelectedIndexChanged
        ' An empty or unselected combo counts as 999, so no filter is applied.
        Dim posSat As Integer = If(cbsatelliti.SelectedItem Is Nothing, 999, CInt(cbsatelliti.SelectedItem.Value))
        Dim tipo As Integer = If(cbTipo.SelectedItem Is Nothing, 999, CInt(cbTipo.SelectedItem.Value))
        ' With tipo 2 every IPTV row is shown, whatever its typeCanale; with tipo 0 or 1 only
        ' non-IPTV rows of that type are shown. A non-IPTV row with typeCanale 2 therefore appears
        ' only under "all".
        Dim canali = From tb In tb_ListaCanaliGenerali
                     Where (posSat = 999 OrElse tb.satPos = posSat) AndAlso
                           (tipo = 999 OrElse (tipo = 2 AndAlso tb.IPTV) OrElse (Not tb.IPTV AndAlso tb.typeCanale = tipo))
        ' SetObjects replaces the rows shown; the totals are recounted right after.
        OlvListaCanali.SetObjects(canali.ToList)
        TotaliElencoCanali()
    End Sub

    ''' <summary>
    ''' Rebuilds the bouquet list from tb_ListaPreferiti: one row per bouquet, in list order. The
    ''' bouquets are numbered again 0, 1, 2... in that order, since the bouquet drop finds its
    ''' target by IDBouquet = row index and the writers take IDBouquet as the bouquet's number.
    ''' The row selected before stays selected.
    ''' </summary>
    Public Sub refresh_olvListaBouquet()
        ' Maps each old IDBouquet to its rank by first appearance: ids 5, 5, 2, 9 become 0, 0, 1,
        ' 2.
        Dim numeri As New Dictionary(Of Integer, Integer)
        For Each tb In tb_ListaPreferiti
            If Not numeri.ContainsKey(tb.IDBouquet) Then numeri.Add(tb.IDBouquet, numeri.Count)
        Next
        ' Every row is renumbered, the bouquet rows and the favourite rows alike, so the rows of
        ' each bouquet keep sharing one id.
        tb_ListaPreferiti.ForEach(Sub(tb) tb.IDBouquet = numeri(tb.IDBouquet))
        ' Group By keeps the order in which each key first appears, and the name and type come
        ' from the first row of each group.
        Dim bouquet = (From tb In tb_ListaPreferiti
                       Group By tb.IDBouquet Into gr = Group
                       Select idBouquet = IDBouquet, BouquetName = gr(0).BouquetName, typeBouquet = gr(0).TypeBouquet).ToList
        ' The index is kept rather than the object, because SetObjects receives newly built
        ' anonymous rows.
        Dim selezionato As Integer = olvListaBouquet.SelectedIndex
        olvListaBouquet.SetObjects(bouquet)
        olvListaBouquet.SelectedIndex = selezionato
        ' Selecting a row shows its favourites; a list left with none selected shows none.
        If olvListaBouquet.SelectedIndex = -1 Then refresh_olvListaPreferiti()
        ' Counts bouquets, not favourites.
        tss_Tot_Bouquet.Text = bouquet.Count.ToString
    End Sub

    ''' <summary>
    ''' The favourites of a bouquet in list order, without the bouquet's own row (no type, no name).
    ''' </summary>
    Private Function PreferitiDelBouquet(idBouquet As Integer) As List(Of ListaPreferiti)
        ' A bouquet's own row has FavoriteType -1 and an empty CanaleName; a marker also has
        ' FavoriteType -1 but carries a name, so it is kept.
        Return tb_ListaPreferiti.Where(Function(tb) tb.IDBouquet = idBouquet AndAlso Not (tb.FavoriteType = -1 AndAlso tb.CanaleName = "")).ToList
    End Function

    ''' <summary>
    ''' Shows in olvListaPreferiti the favourites of the bouquet chosen in olvListaBouquet, in list
    ''' order and without the bouquet's own row, with the flags of their channels; markers and
    ''' favourites without a channel keep their own name and leave satellite and frequency empty.
    ''' The row at pos_ListaPreferiti is selected again.
    ''' </summary>
    Public Sub refresh_olvListaPreferiti()
        ' The selected object is the anonymous bouquet row, so idBouquet is read late-bound.
        Dim bouquet = olvListaBouquet.SelectedObject
        If bouquet Is Nothing Then
            olvListaPreferiti.SetObjects(Nothing)
        Else
            Dim idBouquet As Integer = bouquet.idBouquet
            ' A lookup returns an empty sequence for a missing key, so FirstOrDefault gives
            ' Nothing for a favourite whose channel is gone instead of throwing; if two channels
            ' share an id, the first one is used.
            Dim canali = tb_ListaCanaliGenerali.ToLookup(Function(ch) ch.id)
            Dim righe = PreferitiDelBouquet(idBouquet).Select(
                Function(tb)
                    Dim c As ListaCanali = canali(tb.idChannel).FirstOrDefault
                    If c Is Nothing Then
                        ' Markers and favourites without a channel get -1 for typeCanale and
                        ' Servicetype and all flags False, so their row shows no channel flags.
                        Return New With {.NomeCanale = tb.CanaleName, .possat = "", .freq = "", .SID = "", .idpreferiti = tb.IDPreferiti, .idchannel = tb.idChannel,
                                         .FavoriteType = tb.FavoriteType, .typeCanale = -1, .Servicetype = -1, .HD = False, .criptato = False, .lock = False, .skip = False, .u4k = False}
                    End If
                    ' Satellite and frequency go through the same delegates as the channel list,
                    ' so both lists show the same text.
                    Return New With {.NomeCanale = c.NomeCanale, .possat = CStr(olvPosSatDelegate(c)), .freq = CStr(olvFrequenzaDelegate(c)), .SID = c.SID.ToString, .idpreferiti = tb.IDPreferiti, .idchannel = tb.idChannel,
                                     .FavoriteType = tb.FavoriteType, .typeCanale = c.typeCanale, .Servicetype = c.Servicetype, .HD = c.HD, .criptato = c.criptato, .lock = c.lock, .skip = c.skip, .u4k = c.u4K}
                End Function).ToList
            olvListaPreferiti.SetObjects(righe)
            ' The stored row may come from a longer bouquet, or be -1; for example, row 12 in a
            ' five-row bouquet is ignored and nothing is selected.
            If pos_ListaPreferiti >= 0 AndAlso pos_ListaPreferiti < olvListaPreferiti.Items.Count Then
                olvListaPreferiti.SelectedIndex = pos_ListaPreferiti
                olvListaPreferiti.EnsureVisible(pos_ListaPreferiti)
            End If
        End If
        ' Markers are not counted.
        tss_Tot_CanaliPreferiti.Text = olvListaPreferiti.Objects.Cast(Of Object).Count(Function(r) r.FavoriteType <> -1).ToString
    End Sub

    ''' <summary>
    ''' The limits of the receiver in use (s_Setting_Corrente), as its Adeguamento_ routine cuts
    ''' the lists before saving: bouquets (for Spark, of each type), channels in a bouquet and
    ''' channels in all. Nothing for a system that has none.
    ''' </summary>
    Private Function LimitiSistema() As Integer()
        ' Index 0 is bouquets, 1 channels per bouquet and 2 channels in all; callers must check
        ' for Nothing before indexing the result.
        Select Case s_Setting_Corrente
            Case SettingType.ALi3612, SettingType.ALi3516
                Return {32, 300, 6000}
            Case SettingType.Spark, SettingType.Spark2
                Return {32, 300, 15000}
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' A change of the selected bouquet (a click, or a handler selecting pos_ListaBouquet again
    ''' after an edit) shows that bouquet's favourites.
    ''' </summary>
    Private Sub olvListaBouquet_SelectedIndexChanged(sender As Object, e As EventArgs) Handles olvListaBouquet.SelectedIndexChanged
        ' Also raised when refresh_olvListaBouquet and CaricaGrigliaCanali set SelectedIndex.
        refresh_olvListaPreferiti()
    End Sub

    ''' <summary>
    ''' A click on another bouquet records it in pos_ListaBouquet, which the handlers select again
    ''' after each edit, and shows its favourites from the top.
    ''' </summary>
    Private Sub olvListaBouquet_MouseDown(sender As Object, e As MouseEventArgs) Handles olvListaBouquet.MouseDown, olvListaBouquet.MouseUp
        ' Bound to both MouseDown and MouseUp; comparing with pos_ListaBouquet keeps the second
        ' event of the same click from resetting the favourite position again.
        If olvListaBouquet.SelectedIndex <> -1 AndAlso olvListaBouquet.SelectedIndex <> pos_ListaBouquet Then
            pos_ListaBouquet = olvListaBouquet.SelectedIndex
            ' -1 fails the range check in refresh_olvListaPreferiti, so no row of the previous
            ' bouquet is reselected.
            pos_ListaPreferiti = -1
            refresh_olvListaPreferiti()
        End If
    End Sub

    ''' <summary>
    ''' A click on a favourite records it in pos_ListaPreferiti, so that it is selected again when
    ''' the favourites are shown anew. Incolla is offered only after Copia or Taglia, once.
    ''' </summary>
    Private Sub olvListaPreferiti_MouseDown(sender As Object, e As MouseEventArgs) Handles olvListaPreferiti.MouseDown, olvListaPreferiti.MouseUp
        ' A click on empty space gives -1, which clears the remembered row.
        pos_ListaPreferiti = olvListaPreferiti.SelectedIndex
        cmsListaPreferiti_Incolla.Enabled = flag_canali_pref_Incolla
    End Sub

    ''' <summary>
    ''' Writes the channel totals of the status bar: TV, radio, data, IPTV and the rows shown.
    ''' </summary>
    Public Sub TotaliElencoCanali()
        ' The first three totals count only non-IPTV rows, and IPTV rows are counted apart
        ' whatever their type, so a row falls in at most one of the four; rows with another
        ' typeCanale are in none.
        tss_Tot_Canali_TV.Text = tb_ListaCanaliGenerali.Where(Function(tb) Not tb.IPTV AndAlso tb.typeCanale = 0).Count.ToString
        tss_Tot_Canali_Radio.Text = tb_ListaCanaliGenerali.Where(Function(tb) Not tb.IPTV AndAlso tb.typeCanale = 1).Count.ToString
        tss_Tot_Canali_Dati.Text = tb_ListaCanaliGenerali.Where(Function(tb) Not tb.IPTV AndAlso tb.typeCanale = 2).Count.ToString
        tss_Tot_Canali_IPTV.Text = tb_ListaCanaliGenerali.Where(Function(tb) tb.IPTV).Count.ToString
        ' Rows now shown, after the satellite and type filters.
        tss_Tot_Canali_in_lista.Text = OlvListaCanali.Items.Count.ToString
    End Sub

    ''' <summary>
    ''' Sets up myProxy from the registry's Proxy, urlProxy, portProxy, userProxy and passwordProxy;
    ''' without a proxy it stays a WebProxy with no address, so requests go direct.
    ''' </summary>
    Public Sub ImpostaProxy()
        If regKey.GetValue("Proxy") = True Then
            ' When Proxy is set, urlProxy and portProxy are used directly with ToString and CInt,
            ' so both values have to exist.
            myProxy = New System.Net.WebProxy(regKey.GetValue("urlProxy").ToString, CInt(regKey.GetValue("portProxy")))
            ' An empty user name leaves the proxy without credentials.
            If regKey.GetValue("userProxy").ToString <> "" Then
                myProxy.Credentials = New System.Net.NetworkCredential(regKey.GetValue("userProxy").ToString, regKey.GetValue("passwordProxy").ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The update check: frmAggiornaAppl compares the server's version with this one and is shown
    ''' when a newer one exists. From the menu (flag True) the user also hears that the program is
    ''' up to date or that the server could not be reached; at the start nothing is said.
    ''' </summary>
    Public Sub InizializzaConnessioni(ByVal flag As Boolean)
        Dim f As frmAggiornaAppl
        ' The check runs inside the constructor, so an exception there ends the routine with no
        ' form left to dispose.
        Try
            f = New frmAggiornaAppl
        Catch ex As Exception
            If flag Then
                Dim fMsg As New frmMessageBox("Display", messageIcon.Errore, msg018)
                fMsg.ShowDialog()
            End If
            Exit Sub
        End Try
        ' Tag "ON" is what marks a newer version; any other value counts as up to date.
        If f.Tag = "ON" Then
            f.ShowDialog()
        ElseIf flag Then
            Dim fMsg As New frmMessageBox("Display", messageIcon.info, msg040)
            fMsg.ShowDialog()
        End If
        f.Dispose()
    End Sub

    Private Sub olv_CellToolTipShowing(sender As Object, e As ToolTipShowingEventArgs)
        If e.ColumnIndex = 0 AndAlso True Then
            ' Rows of OlvListaCanali are ListaCanali objects, and e.RowIndex picks the hovered
            ' one.
            Dim rowObject As ListaCanali = DirectCast(Me.OlvListaCanali.GetItem(e.RowIndex).RowObject, ListaCanali)
            e.Font = New Font(pfc.Families(0), 14)
            ' Favourites are matched on SID, TID, NID and namespace rather than on channel id, and
            ' each match adds a line, so a channel listed twice in one bouquet names that bouquet
            ' twice.
            Dim pref = tb_ListaPreferiti.Where(Function(x) x.SID = rowObject.SID AndAlso x.TID = rowObject.TID AndAlso x.NID = rowObject.NID AndAlso x.namespaces = rowObject.NameSpaces).ToList

            e.Title = rowObject.NomeCanale
            e.IsBalloon = False
            e.StandardIcon = ToolTipControl.StandardIcons.Info
            e.Font = New Font(pfc.Families(0), 8)

            ' {0,-12} left-aligns the value and pads it to 12 characters; If(x, "") writes an
            ' empty string for a missing satellite or provider name.
            e.Text = String.Format(vbLf & "Satellite : {0,-12}", If(rowObject.NomeSatellite, "")) & vbLf & String.Format("Provider : {0,-12}", If(rowObject.Provider, "")) & vbLf & vbLf
            ' At position 8888 only the frequency is written; every other position also gets
            ' polarization, symbol rate and FEC.
            If (rowObject.satPos = 8888) Then 'DVb C
                e.Text &= String.Format("FREQ : {0,-8}", rowObject.frequency) & vbLf & vbLf
            Else
                e.Text &= String.Format("FREQ : {0,-8}" & vbLf & "POL : {1,-8}" & vbLf & "SYM : {2,-8}" & vbLf & "FEC : {3,-8}", rowObject.frequency, rowObject.Polarization, rowObject.SymRate, rowObject.FEC) & vbLf & vbLf
            End If
            e.Text &= String.Format("SID : {0,-8}" & vbTab & "TID : {1,-4}" & vbTab & "NID : {2,-8}", rowObject.SID, rowObject.TID, rowObject.NID) & vbLf
            e.Text &= String.Format("VPID : {0,-10}" & vbTab & "APID : {1,-10}" & vbTab & "PCR : {2,-10}", rowObject.VPID, rowObject.Audio_pid, rowObject.PCRPID) & vbLf
            e.Text &= String.Format("PMT : {0,-10}", rowObject.PMTPID) & vbLf & vbLf
            ' ReferencePicon builds the reference from type, SID, TID, NID, namespace and HD.
            e.Text &= "Reference : " & ReferencePicon(rowObject.typeCanale, rowObject.SID, rowObject.TID, rowObject.NID, rowObject.NameSpaces, rowObject.HD) & vbLf & vbLf
            If pref IsNot Nothing AndAlso pref.Count > 0 Then
                e.Text &= "Present in Bouquets : " & vbLf & "------------------------------------------------------------" & vbLf
                For Each ch As ListaPreferiti In pref
                    ' TypeBouquet "0" is TV; any other value is written as Radio.
                    e.Text &= ch.BouquetName & " (" & If(ch.TypeBouquet = "0", "TV", "Radio") & ")" & vbLf
                Next
                e.Text &= vbLf
            End If
        End If
    End Sub

    Private Sub eSettings_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'apro il registry
        If Not InizializzaRegistro(regKey) Then
            MsgBox("Problema registro config")
            Exit Sub
        End If

        lblversione.Text = "ver: " & My.Application.Info.Version.ToString
        s_Lingua = regKey.GetValue("Lingua").ToString
        ' The language file is <Lingua>.lng next to the executable; when it is missing,
        ' CreateSubKey opens or creates the key and English is stored and used.
        If Not System.IO.File.Exists(Application.StartupPath & "\" & s_Lingua & ".lng") Then
            Microsoft.Win32.Registry.CurrentUser.CreateSubKey("eSettings+").SetValue("Lingua", "English")
            s_Lingua = "English"
            MsgBox("Configuration problem - Set default language", vbExclamation)
        End If

        flag_numeri_canali_pref = regKey.GetValue("numerapreferiti")
        ' The "Default" value names a subkey whose "Settings" value selects the receiver type that
        ' LimitiSistema reads.
        Using subKeySetting As RegistryKey = regKey.OpenSubKey(regKey.GetValue("Default").ToString)
            s_Setting_Corrente = CByte(subKeySetting.GetValue("Settings"))
        End Using

        ' ImpostaProxy runs before InizializzaConnessioni, so myProxy is already set when the
        ' update check runs.
        ImpostaProxy()
        ImpostaLingua()

        ImpostaFont(Me)
        ImpostaFont(cmsListaBouquet)
        ImpostaFont(cmsListaCanali)
        ImpostaFont(cmsListaPreferiti)
        ' False keeps the start-up check silent unless a newer version is found.
        InizializzaConnessioni(False)
        TotaliElencoCanali()

        InizializzaDati()

        color_select = MenuStrip1_File.FlatAppearance.MouseDownBackColor
        color_base = MenuStrip1_File.BackColor

        panel_Configure.Visible = False
        panel_file.Visible = False
        panel_Help.Visible = False
        panel_Tools.Visible = False

        ' SuspendLayout batches the layout work of the changes below until ResumeLayout.
        Me.SuspendLayout()

        Dim host As New ToolStripControlHost(tsCerca)
        Dim host2 As New ToolStripControlHost(tsFiltro)

        StatusStrip1.Items.Add(host)
        StatusStrip1.Items.Add(host2)
        ' Indexes 6 and 7 hit the two new hosts only if the strip held exactly six items before
        ' they were added.
        StatusStrip1.Items(6).Visible = False
        StatusStrip1.Items(7).Visible = False

        Dim hfs As New HeaderFormatStyle()
        ' One header style, built on the first family of pfc, is shared by all three lists.
        hfs.SetFont(New Font(pfc.Families(0), 10))


        '###########################################################
        '##              configura olvListaBouquet
        '#########################################################
        olvListaBouquet.FullRowSelect = True
        ' The bouquet list is both drag source and drop sink, so bouquets can be reordered by
        ' dragging.
        olvListaBouquet.IsSimpleDropSink = True
        olvListaBouquet.IsSimpleDragSource = True
        olvListaBouquet.UseCustomSelectionColors = True

        olvListaBouquet.DragSource = New BrightIdeasSoftware.SimpleDragSource()
        Dim rearrangingDropSink1 As New RearrangingDropSink()
        rearrangingDropSink1.CanDropOnItem = False 'riaccoda
        ' AcceptExternal also takes rows dragged in from the other lists.
        rearrangingDropSink1.AcceptExternal = True
        rearrangingDropSink1.Billboard.BorderWidth = 1
        rearrangingDropSink1.Billboard.TextColor = Color.Black
        rearrangingDropSink1.Billboard.BackColor = Color.FromArgb(255, 200, 80)
        rearrangingDropSink1.Billboard.BorderColor = Color.Black
        olvListaBouquet.HeaderFormatStyle = hfs
        olvListaBouquet.DropSink = rearrangingDropSink1
        olvListaBouquet.UseCustomSelectionColors = True
        olvListaBouquet.HighlightBackgroundColor = Color.FromArgb(255, 200, 80)
        olvListaBouquet.HighlightForegroundColor = Color.Black
        olvListaBouquet.UnfocusedHighlightBackgroundColor = Color.FromArgb(255, 200, 80)
        olvListaBouquet.UnfocusedHighlightForegroundColor = Color.Black
        olvListaBouquet.HideSelection = False
        OlvBouquetName.ImageGetter = AddressOf OlvBouquetNameImageDelegate

        '###########################################################
        '##              configura OlvListaCanali
        '#########################################################
        Dim fr As New FlagRenderer
        fr.Add(1, "TV")
        fr.Add(2, "radio")
        fr.Add(4, "vuoto")
        fr.Add(8, "HD")
        fr.Add(16, "lock")
        fr.Add(32, "skip")
        fr.Add(64, "dati")
        fr.Add(128, "tunerA")
        fr.Add(256, "tunerB")
        fr.Add(512, "criptato")
        fr.Add(2048, "u4K")

        OlvListaCanali.HeaderFormatStyle = hfs
        OlvListaCanali.FullRowSelect = True
        OlvListaCanali.UseCustomSelectionColors = True

        OlvListaCanali.HideSelection = False
        OlvListaCanali.ShowItemToolTips = True
        OlvListaCanali.ShowImagesOnSubItems = True
        OlvListaCanali.ShowGroups = False
        OlvListaCanali.UseFiltering = True
        OlvListaCanali.HeaderWordWrap = True
        ' The channel list has a drag source but no drop sink, so channels can be dragged out of
        ' it and nothing can be dropped into it.
        OlvListaCanali.DragSource = New BrightIdeasSoftware.SimpleDragSource()
        OlvListaCanali.HighlightBackgroundColor = Color.FromArgb(255, 200, 80)
        OlvListaCanali.HighlightForegroundColor = Color.Black
        OlvListaCanali.UnfocusedHighlightBackgroundColor = Color.FromArgb(255, 200, 80)
        OlvListaCanali.UnfocusedHighlightForegroundColor = Color.Black
        ' The tooltip handler is attached here in code, not by a Handles clause.
        AddHandler OlvListaCanali.CellToolTipShowing, AddressOf olv_CellToolTipShowing

        OlvStatus.Renderer = fr

        OlvFrequenza.AspectGetter = AddressOf olvFrequenzaDelegate
        OlvPosSat.AspectGetter = AddressOf olvPosSatDelegate
        OlvNomeCanale.ImageGetter = AddressOf olvTipoDelegate
        OlvStatus.AspectGetter = AddressOf olvStatusDelegate

        '###########################################################
        '##              OLvListaPreferiti
        '#########################################################
        Dim MyDropSink As New RearrangingDropSink()
        MyDropSink.CanDropOnItem = False
        ' Dropping on the empty area below the last favourite is also accepted.
        MyDropSink.CanDropOnBackground = True
        MyDropSink.AcceptExternal = True
        MyDropSink.Billboard.BorderWidth = 1
        MyDropSink.Billboard.TextColor = Color.Black
        MyDropSink.Billboard.BackColor = Color.FromArgb(255, 200, 80)
        MyDropSink.Billboard.BorderColor = Color.Black

        olvListaPreferiti.HeaderFormatStyle = hfs
        olvListaPreferiti.FullRowSelect = True
        olvListaPreferiti.IsSimpleDropSink = True
        olvListaPreferiti.IsSimpleDragSource = True
        olvListaPreferiti.UseCustomSelectionColors = True
        olvListaPreferiti.DragSource = New BrightIdeasSoftware.SimpleDragSource()
        olvListaPreferiti.DropSink = MyDropSink
        olvListaPreferiti.HideSelection = False
        olvListaPreferiti.HighlightBackgroundColor = Color.FromArgb(255, 200, 80)
        olvListaPreferiti.HighlightForegroundColor = Color.Black
        olvListaPreferiti.UnfocusedHighlightBackgroundColor = Color.FromArgb(255, 200, 80)
        olvListaPreferiti.UnfocusedHighlightForegroundColor = Color.Black

        ' Favourites use the same flag renderer and status getter as the channel list.
        olvPrefStatus.Renderer = fr
        olvPrefStatus.AspectGetter = AddressOf olvStatusDelegate
        olvPrefCanale.ImageGetter = AddressOf olvPrefCanaleImageDelegate

        olvListaPreferiti.ShowImagesOnSubItems = True

        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Returns an image index for bouquet types 0, 1 and 2; any other type, or a null type, gives
    ''' "" and no image.
    ''' </summary>
    Private Function OlvBouquetNameImageDelegate(ByVal rowObject As Object) As Object
        If rowObject Is Nothing Then
            Return ""
        Else
            If Not IsDBNull(rowObject.typeBouquet) Then
                If rowObject.typeBouquet = 0 Then
                    Return 10
                ElseIf rowObject.typeBouquet = 1 Then
                    Return 11
                ElseIf rowObject.typeBouquet = 2 Then
                    Return 6
                End If
            End If
            Return ""
        End If
    End Function
    '------------------------------------------------------------------------

    Private Function olvFrequenzaDelegate(ByVal rowObject As Object) As Object
        If rowObject Is Nothing Then
            Return ""
        Else
            If Not IsDBNull(rowObject.frequency) Then
                ' Position 8888 shows only the frequency and 9999 shows nothing; for any other
                ' position, frequency 11766, polarization "H", symbol rate 27500 and FEC "3/4"
                ' give "11766H 27500 3/4".
                If rowObject.satpos = 8888 Then
                    Return rowObject.frequency.ToString
                ElseIf rowObject.satpos = 9999 Then
                    Return ""
                Else
                    Return rowObject.frequency.ToString + rowObject.Polarization + " " + rowObject.SymRate.ToString + " " + rowObject.FEC
                End If
            End If
            Return ""
        End If
    End Function

    Private Sub olvListaPreferiti_CellRightClick(sender As Object, e As BrightIdeasSoftware.CellRightClickEventArgs) Handles olvListaPreferiti.CellRightClick
        If olvListaPreferiti.SelectedObjects.Count <> 0 Then
            If Not e.Item Is Nothing Then
                ' An empty third cell marks a row without channel data, as
                ' refresh_olvListaPreferiti leaves satellite and frequency empty for markers and
                ' for favourites without a channel; only then can the marker be edited.
                ' Right-clicking empty space leaves the menu item as it was.
                If e.Item.SubItems(2).Text = "" Then
                    cmsListaPreferiti_ModificaMarker.Enabled = True
                Else
                    cmsListaPreferiti_ModificaMarker.Enabled = False
                End If
            End If
        End If
    End Sub

End Class
