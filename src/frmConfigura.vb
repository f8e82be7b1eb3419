' Edits the connection profiles and global options kept under a current-user registry key. On
' load, the global values are read into riga_chiave and each subkey becomes a SottochiaveProfili
' in the shared tb_Profili list. Profile names are listed in olvProfili, and the selected profile
' is shown as a grouped grid of Buff rows in olvProfiliSetting. Cell-edit handlers build an editor
' control for each row type, and btSalva copies the grid text back into the profile and
' riga_chiave by row position. btChiudi then deletes and rewrites the whole key tree from memory.
' Grid row positions 0 to 20 match the ipg values and the order of the Buff array, so saving, the
' connection test and the combo handler all depend on that order.
Imports Microsoft.Win32
Imports BrightIdeasSoftware

Public Class frmConfigura

    ''' <summary>
    ''' Opened with write access when the form is constructed. It is Nothing when the key does not
    ''' exist, which btChiudi_Click checks before deleting the tree.
    ''' </summary>
    Dim regKey As RegistryKey = Registry.CurrentUser.OpenSubKey("eSettings+", True)
    Dim s_Settings As Integer = 0
    ''' <summary>
    ''' Slots 1 to 3 hold the translated group headers for the group numbers passed as the first
    ''' Buff argument; ImpostaLingua never fills slot 0.
    ''' </summary>
    Dim des_Gruppo(3) As String
    ''' <summary>
    ''' Each value equals the last Buff argument and the row index of that property in
    ''' olvProfiliSetting. Editor controls carry it in their Name, so handlers can tell which row
    ''' they edit.
    ''' </summary>
    Enum ipg
        Profilo = 0
        User = 1
        Password = 2
        Indirizzo = 3
        PortaTelnet = 4
        PortaFTP = 5
        FTPpassivo = 6
        disponibile = 7
        PortaStreaming = 8
        PortaHTTP = 9
        Directory1 = 10
        Directory2 = 11
        impostDecoder = 12
        Settings = 13

        Lingua = 14
        numerapreferiti = 15

        Proxy = 16
        urlProxy = 17
        portProxy = 18
        userProxy = 19
        passwordProxy = 20

    End Enum
#Region "variabili per la traduzione del Form"
    'label della proprietà
    Dim des_Profilo As String = ""
    ''' <summary>
    ''' These labels stay empty strings unless ImpostaLingua runs with a non-empty s_Lingua. They
    ''' are read when CaricaTPPropertyGrid builds the rows, so a language change shows only on the
    ''' next rebuild.
    ''' </summary>
    Dim des_Lingua As String = ""
    Dim des_numerapreferiti As String = ""
    Dim des_User As String = ""
    Dim des_Password As String = ""
    Dim des_Indirizzo As String = ""
    Dim des_PortaTelnet As String = ""
    Dim des_PortaFTP As String = ""
    Dim des_FTPpassivo As String = ""
    Dim des_Directory1 As String = ""
    Dim des_Directory2 As String = ""
    Dim des_impostdecoder As String = ""
    Dim des_Settings As String = ""

    Dim des_Proxy As String = ""
    Dim des_urlProxy As String = ""
    Dim des_portProxy As String = ""
    Dim des_userProxy As String = ""
    Dim des_passwordProxy As String = ""
    Dim des_portStreaming As String = ""
    Dim des_porthttp As String = ""
    Dim des_disponibile As String = ""

    'tooltip della proprietà
    Dim tip_Profilo As String = ""
    ''' <summary>
    ''' Passed as the sixth Buff argument, next to the matching label. tip_disponibile is always
    ''' blanked by ImpostaLingua.
    ''' </summary>
    Dim tip_Lingua As String = ""
    Dim tip_numerapreferiti As String = ""
    Dim tip_User As String = ""
    Dim tip_Password As String = ""
    Dim tip_Indirizzo As String = ""
    Dim tip_PortaTelnet As String = ""
    Dim tip_PortaFTP As String = ""
    Dim tip_FTPpassivo As String = ""
    Dim tip_Directory1 As String = ""
    Dim tip_Directory2 As String = ""
    Dim tip_impostdecoder As String = ""
    Dim tip_Settings As String = ""
    Dim tip_Proxy As String = ""
    Dim tip_urlProxy As String = ""
    Dim tip_portProxy As String = ""
    Dim tip_userProxy As String = ""
    Dim tip_passwordProxy As String = ""
    Dim tip_portStreaming As String = ""
    Dim tip_porthttp As String = ""
    Dim tip_disponibile As String = ""

#End Region

    ''' <summary>
    ''' Rebuilt from scratch by every CaricaTPPropertyGrid call. It stays Nothing until the grid is
    ''' first filled, which cmsiProfilo_Aggiungi_Click tests.
    ''' </summary>
    Dim tb_buff() As Buff 'array che contiene la tabella di appoggio per il propertygrid
    ''' <summary>
    ''' Position of the edited profile in olvProfili. btSalva_Click uses it to reselect that row
    ''' after rebuilding the list.
    ''' </summary>
    Dim pos_profili As Integer = 0
    ''' <summary>
    ''' Reads the registry into memory, fills the profile list and shows the first profile. It
    ''' therefore needs the key to exist and to contain at least one profile subkey.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim x() As String 'Matrice di stringa

        'Legge i nomi delle sottochiavi del registry
        x = regKey.GetSubKeyNames
        Dim mySubKeyNames = From tb1 In x Select New With {Key .idProfilo = 1, Key .desProfilo = tb1}


        ' tb_Profili lives outside this form, so it is emptied first to hold only what this load
        ' reads.
        tb_Profili.Clear() 'cancello tutti gli elementi dell'array tb_profili

        s_Lingua = CStr(regKey.GetValue("Lingua"))

        'carico array key_riga
        ' Filepath exists only once File > Leggi da file or Scrivi su file has picked a folder.
        riga_chiave.filepath = regKey.GetValue("Filepath", "")
        riga_chiave.Lingua = regKey.GetValue("Lingua")
        riga_chiave.numerapreferiti = regKey.GetValue("numerapreferiti")
        ' Subkey names come back in lower case under Mono: the default is the listed profile of that name.
        riga_chiave.profDefault = x.FirstOrDefault(Function(n) String.Equals(n, CStr(regKey.GetValue("Default")), StringComparison.OrdinalIgnoreCase))
        riga_chiave.Info = regKey.GetValue("Info")


        riga_chiave.Proxy = regKey.GetValue("Proxy")
        ' GetValue returns Nothing for a missing name, and .ToString on Nothing throws, so every
        ' value read this way must already exist under the key.
        riga_chiave.urlProxy = regKey.GetValue("urlProxy").ToString
        riga_chiave.portProxy = regKey.GetValue("portProxy").ToString
        riga_chiave.userProxy = regKey.GetValue("userProxy").ToString
        riga_chiave.passwordProxy = regKey.GetValue("passwordProxy").ToString
        riga_chiave.disponibile = regKey.GetValue("disponibile").ToString
        riga_chiave.FTP_Proxy = regKey.GetValue("FTP_Proxy")
        riga_chiave.FTP_urlProxy = regKey.GetValue("FTP_urlProxy").ToString
        riga_chiave.FTP_portProxy = regKey.GetValue("FTP_portProxy").ToString
        riga_chiave.FTP_userProxy = regKey.GetValue("FTP_userProxy").ToString
        riga_chiave.FTP_passwordProxy = regKey.GetValue("FTP_passwordProxy").ToString
        riga_chiave.FTP_pathEditor = regKey.GetValue("FTP_pathEditor").ToString


        ' Ids are not stored in the registry. They are renumbered 0, 1, 2 and so on in subkey
        ' enumeration order on every load, so an id is only stable while the form is open.
        Dim i As Integer = 0

        'ciclo perlustrazione delle sottochiavi del registry
        For Each sb As String In regKey.GetSubKeyNames
            Dim sora As RegistryKey
            ' Opened without the writable flag; changes go back only through btChiudi_Click, which
            ' recreates the subkeys.
            sora = regKey.OpenSubKey(sb)
            ' ora vado a riempire l'array
            Dim rw_sat As New SottochiaveProfili

            rw_sat.Profilo = sb

            rw_sat.idProfilo = i
            ' The same rule holds here: User, Password, Indirizzo, Dir1 and Dir2 must exist. The
            ' values read without .ToString are assigned as returned, so a missing one arrives as
            ' Nothing.
            rw_sat.user = sora.GetValue("User").ToString
            rw_sat.password = sora.GetValue("Password").ToString
            rw_sat.indirizzo = sora.GetValue("Indirizzo").ToString
            rw_sat.portaFTP = sora.GetValue("PortaFTP")
            rw_sat.portaTelnet = sora.GetValue("PortaTelnet")
            rw_sat.ftpPassivo = sora.GetValue("FTPPassivo")
            rw_sat.portaStreaming = sora.GetValue("portaStreaming")
            rw_sat.portaHTTP = sora.GetValue("portaHTTP")
            rw_sat.dir1 = sora.GetValue("Dir1").ToString
            rw_sat.dir2 = sora.GetValue("Dir2").ToString
            rw_sat.settings = sora.GetValue("Settings")
            ' CaricaTPPropertyGrid looks this code up in wtb_TipoSistema with First, which throws
            ' when no entry has that key.
            rw_sat.codSetting = sora.GetValue("CodSettings")
            rw_sat.impostDecoder = CStr(sora.GetValue("impostDecoder"))

            tb_Profili.Add(rw_sat)

            i += 1 'indice di profilo
        Next sb

        ' The list shows lightweight rows with only the id and the name. Later handlers read them
        ' back through late binding as .idprofilo and .desprofilo, and the view's index is also
        ' used directly as the index into tb_Profili.
        Dim tbs = From tbapp In tb_Profili Select New With {Key .idProfilo = tbapp.idProfilo, Key .desProfilo = tbapp.Profilo}


        Dim dropSink As New RearrangingDropSink
        dropSink.CanDropOnItem = False
        dropSink.CanDropOnBackground = True
        dropSink.AcceptExternal = True
        dropSink.Billboard.BorderWidth = 1
        dropSink.Billboard.TextColor = Color.Black
        dropSink.Billboard.BackColor = Color.FromArgb(180, 230, 255)
        dropSink.Billboard.BorderColor = Color.Black

        With olvProfili
            .FullRowSelect = False
            .IsSimpleDropSink = False
            .IsSimpleDragSource = False
            .UseCustomSelectionColors = True
            .DragSource = New SimpleDragSource
            .HideSelection = False
            .HighlightBackgroundColor = Color.FromArgb(180, 230, 255)
            .HighlightForegroundColor = Color.Black
            .UnfocusedHighlightBackgroundColor = Color.FromArgb(180, 230, 255)
            .UnfocusedHighlightForegroundColor = Color.Black
            .ShowImagesOnSubItems = True
            ' The LINQ query is deferred and is enumerated when the view takes it, so it reflects
            ' tb_Profili at this moment.
            .SetObjects(tbs)

            .Refresh()
        End With

        pos_profili = 0
        ' Selecting index 0 and then loading tb_Profili(0) explicitly fills the grid even if the
        ' selection event does not fire. With no profiles, Item(0) throws.
        olvProfili.SelectedIndex = 0 'carica di default il primo item della lista
        CaricaTPPropertyGrid(tb_Profili.Item(0))

    End Sub
    ''' <summary>
    ''' Builds the 21 Buff rows for one profile. Rows 0 to 13 (group 1) come from the profile, and
    ''' rows 14 to 20 (groups 2 and 3) plus row 7 come from riga_chiave. The fourth argument is the
    ''' type code that CellEditStarting compares with TipoVal. The fifth is the list of choices for
    ''' combo rows. The seventh marks a row as editable, and the last is the order index used for
    ''' sorting inside a group.
    ''' </summary>
    Sub CaricaTPPropertyGrid(ByVal rw_sat As SottochiaveProfili)
        'Carica il propertyGrid con tutti i
        'valori dell'array profili in un buffer d'appoggio
        tb_buff = New Buff() {
            New Buff(1, des_Profilo, rw_sat.Profilo, 0, Nothing, tip_Profilo, True, 0),
            New Buff(1, des_User, rw_sat.user, 0, Nothing, tip_User, True, 1),
            New Buff(1, des_Password, rw_sat.password, 0, Nothing, tip_Password, True, 2),
            New Buff(1, des_Indirizzo, rw_sat.indirizzo, 0, Nothing, tip_Indirizzo, True, 3),
            New Buff(1, des_PortaTelnet, rw_sat.portaTelnet, 5, Nothing, tip_PortaTelnet, True, 4),
            New Buff(1, des_PortaFTP, rw_sat.portaFTP, 5, Nothing, tip_PortaFTP, True, 5),
            New Buff(1, des_FTPpassivo, rw_sat.ftpPassivo, 3, Nothing, tip_FTPpassivo, True, 6),
            New Buff(1, des_disponibile, riga_chiave.disponibile, 3, Nothing, tip_disponibile, False, 7),
            New Buff(1, des_portStreaming, rw_sat.portaStreaming, 5, Nothing, tip_portStreaming, True, 8),
            New Buff(1, des_porthttp, rw_sat.portaHTTP, 5, Nothing, tip_porthttp, True, 9),
            New Buff(1, des_Directory1, rw_sat.dir1, 0, Nothing, tip_Directory1, True, 10),
            New Buff(1, des_Directory2, rw_sat.dir2, 0, Nothing, tip_Directory2, True, 11),
            New Buff(1, des_impostdecoder, rw_sat.impostDecoder, 11, Nothing, tip_impostdecoder, True, 12),
            New Buff(1, des_Settings, wtb_TipoSistema.First(Function(tb1) tb1.key = rw_sat.codSetting).Descrizione, 1, wtb_TipoSistema.Where(Function(tbapp) tbapp.key <> 6), tip_Settings, True, 13),
            New Buff(2, des_Lingua, riga_chiave.Lingua, 1, wtb_Lingua, tip_Lingua, True, 14),
            New Buff(2, des_numerapreferiti, riga_chiave.numerapreferiti, 3, Nothing, tip_numerapreferiti, True, 15),
            New Buff(3, des_Proxy, riga_chiave.Proxy, 3, Nothing, tip_Proxy, True, 16),
            New Buff(3, des_urlProxy, riga_chiave.urlProxy, 0, Nothing, tip_urlProxy, True, 17),
            New Buff(3, des_portProxy, riga_chiave.portProxy, 5, Nothing, tip_portProxy, True, 18),
            New Buff(3, des_userProxy, riga_chiave.userProxy, 0, Nothing, tip_userProxy, True, 19),
            New Buff(3, des_passwordProxy, riga_chiave.passwordProxy, 0, Nothing, tip_passwordProxy, True, 20)
        }

        ' Clears any note left by an edit on the previously shown profile.
        lblInfo.Text = "" 'azzero il campo di informazione
        lblInfo.Visible = True
        olvProfiliSetting.ShowGroups = True
        ' Sorting is turned off so rows keep array order. The order inside groups is applied in
        ' BeforeCreatingGroups instead.
        olvProfiliSetting.PrimarySortOrder = SortOrder.None
        olvProfiliSetting.SortGroupItemsByPrimaryColumn = False

        ' Only the disponibile row is built with False, so it is the one row shown but not
        ' editable.
        olvProfiliSetting.DisableObjects(From tb1 In tb_buff Where tb1.Abiltato = False) 'disabilita le proprieta bloccate

        ' Grouping on OlvGroup splits the rows by the first Buff argument: 1 for profile rows, 2
        ' for miscellaneous, 3 for proxy.
        olvProfiliSetting.AlwaysGroupByColumn = OlvGroup 'imposto la colonna che accorperà il gruppo
        OlvGroup.GroupFormatter = AddressOf olvGroupFormatterDelegate 'Delegato realtivo alla formattazionel gruppo

        olvProfiliSetting.CellEditActivation = ObjectListView.CellEditActivateMode.SingleClick
        olvProfiliSetting.SetObjects(tb_buff)

        olvProfiliSetting.Refresh()
    End Sub
    ''' <summary>
    ''' Takes the text of the group's first item as the image key. The same text, converted to a
    ''' number by late binding, indexes des_Gruppo, so it must be 1, 2 or 3. For example, "3" gives
    ''' the header des_Gruppo(3).
    ''' </summary>
    Private Function olvGroupFormatterDelegate(ByVal ap As Object, ByVal x As GroupingParameters) As Object
        ' IndexOfKey returns -1 for an unknown key, and Keys(-1) throws, so ImageList1 needs an
        ' image keyed by each group text.
        ap.titleimage = ImageList1.Images.Keys(ImageList1.Images.IndexOfKey(ap.items(0).text))
        ap.header = des_Gruppo(ap.items(0).text)
        Return ap
    End Function

    ''' <summary>
    ''' Sorts by OlvordGroup ascending, so rows inside each group follow the last Buff argument, not
    ''' their labels.
    ''' </summary>
    Private Sub ObjectListView1_BeforeCreatingGroups(ByVal sender As Object, ByVal e As CreateGroupsEventArgs) Handles olvProfiliSetting.BeforeCreatingGroups
        e.Parameters.PrimarySort = OlvordGroup
        e.Parameters.PrimarySortOrder = SortOrder.Ascending
    End Sub
    ''' <summary>
    ''' Set when a finished edit changes a value. It is cleared by a save, by declining the save
    ''' prompt, or by a rejected duplicate name.
    ''' </summary>
    Dim flag_modificato As Boolean = False
    Private Sub ObjectListView1_CellEditFinishing(ByVal sender As Object, ByVal e As BrightIdeasSoftware.CellEditEventArgs) Handles olvProfiliSetting.CellEditFinishing
        ' Compares old and new values through late binding. An edit that leaves the value
        ' unchanged does not mark the profile as modified.
        If e.Value <> e.NewValue Then
            flag_modificato = True
        End If

        ' A combo editor holds DictionaryEntry items, so its visible Text (the description) is
        ' written into the row. This is why the Settings row holds a description that
        ' btSalva_Click maps back to a key.
        If TypeOf e.Control Is ComboBox Then
            e.NewValue = CType(e.Control, ComboBox).Text
            e.Column.PutValue(e.RowObject, CType(e.Control, ComboBox).Text)
        End If

        lblInfo.Text = ""
        lblInfo.Visible = False
    End Sub

    ''' <summary>
    ''' Replaces the default editor of the Valore column with a control chosen by the row's type. It
    ''' also shows the row's note and reveals btSalva, so the save button appears only once an edit
    ''' has started.
    ''' </summary>
    Private Sub ObjectListView1_CellEditStarting(ByVal sender As Object, ByVal e As BrightIdeasSoftware.CellEditEventArgs) Handles olvProfiliSetting.CellEditStarting
        Dim riga As Object = e.RowObject
        Dim MytmpComboxBox As New ComboBox
        Dim MytmpTextBox As New TextBox
        Dim MytmpLabel As New Label
        Dim MytmpNumericSet As New NumericUpDown
        Dim MytmpNumericValue_max As Long = 0
        Dim MytmpNumericValue_min As Long = 0

        lblInfo.Text = riga.nota
        lblInfo.Visible = True
        btSalva.Visible = True

        Select Case e.Column.AspectName
            Case "Valore"
                ' Items are DictionaryEntry(descrizione, key), and DisplayMember "key" shows the
                ' entry's Key property, which here is the description. Setting Text after
                ' SelectedIndex 0 moves the selection to the item whose shown text matches the
                ' current value.
                If riga.tipo = TipoVal._combo Then
                    MytmpComboxBox.SetBounds(e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 10, e.CellBounds.Height)
                    MytmpComboxBox.Font = New System.Drawing.Font(pfc.Families(0), 10)

                    MytmpComboxBox.DropDownStyle = ComboBoxStyle.DropDownList
                    MytmpComboxBox.FlatStyle = FlatStyle.Popup
                    MytmpComboxBox.Items.Clear()
                    MytmpComboxBox.DisplayMember = "key"
                    MytmpComboxBox.ValueMember = "value"
                    For Each rw_tb As Object In riga.valoririf
                        MytmpComboxBox.Items.Add(New DictionaryEntry(rw_tb.descrizione, rw_tb.key))
                    Next rw_tb
                    MytmpComboxBox.SelectedIndex = 0
                    MytmpComboxBox.Text = e.Value
                    ' For the Settings row ordgroup is 13, so the Name becomes "13".
                    ' SelectedIndexChanged compares that with ipg.Settings through late binding.
                    MytmpComboxBox.Name = CStr(riga.ordgroup)

                    ' The handler is attached after the initial selection is set, so opening the
                    ' editor does not reset the directory rows.
                    AddHandler MytmpComboxBox.SelectedIndexChanged, AddressOf _
                                MytmpComboxBox_SelectedIndexChanged

                    e.Control = MytmpComboxBox
                End If

                ' Unsigned rows get a spinner only when the current value is numeric; otherwise no
                ' editor is assigned here. The upper bound follows the width: 255, 65535 or
                ' 4294967295. The lower bound is -1, not 0.
                If (riga.tipo = TipoVal._ubyte Or riga.tipo = TipoVal._uint16 Or riga.tipo = TipoVal._uint32) _
                                      AndAlso IsNumeric(e.Value) Then
                    MytmpNumericSet.SetBounds(e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 10, e.CellBounds.Height)


                    If riga.tipo = TipoVal._ubyte Then MytmpNumericValue_max = 255
                    If riga.tipo = TipoVal._uint16 Then MytmpNumericValue_max = 65535
                    ' MytmpNumericValue_max is a Long, so 4294967295 fits without overflow.
                    If riga.tipo = TipoVal._uint32 Then MytmpNumericValue_max = 4294967295

                    MytmpNumericSet.Font = New System.Drawing.Font(pfc.Families(0), 10)
                    MytmpNumericSet.Minimum = -1
                    MytmpNumericSet.Maximum = MytmpNumericValue_max
                    ' A negative stored value, for example -5, is shown as -1, the lowest value
                    ' the spinner allows.
                    If e.Value < 0 Then
                        MytmpNumericSet.Text = -1
                    Else
                        MytmpNumericSet.Text = e.Value
                    End If
                    e.Control = MytmpNumericSet
                End If

                ' Signed rows get a spinner bounded by the range of the matching integer width,
                ' again only for numeric values.
                If (riga.tipo = TipoVal._byte Or riga.tipo = TipoVal._int16 Or riga.tipo = TipoVal._int32) _
                                 AndAlso IsNumeric(e.Value) Then
                    MytmpNumericSet.SetBounds(e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 10, e.CellBounds.Height)

                    If riga.tipo = TipoVal._byte Then
                        MytmpNumericValue_max = 127
                        MytmpNumericValue_min = -128
                    End If

                    If riga.tipo = TipoVal._int16 Then
                        MytmpNumericValue_max = &H7FFF
                        MytmpNumericValue_min = &H8000S 'in binario è : 1000 0000 0000 0000 ma avendo un segno nel primo capo
                        '                                            viene letto -32768 e non 32768 come valore positivo
                    End If

                    If riga.tipo = TipoVal._int32 Then
                        MytmpNumericValue_max = &H7FFFFFFF
                        ' The Integer literal &H80000000 has the sign bit set, so it equals
                        ' -2147483648 and widens to the Int32 minimum.
                        MytmpNumericValue_min = &H80000000
                    End If

                    MytmpNumericSet.Font = New System.Drawing.Font(pfc.Families(0), 10)

                    MytmpNumericSet.Minimum = MytmpNumericValue_min
                    MytmpNumericSet.Maximum = MytmpNumericValue_max
                    MytmpNumericSet.Text = e.Value

                    e.Control = MytmpNumericSet
                End If
                '
                ' Render editbox multi lingua  audio
                '

                If riga.tipo = TipoVal._multi_int16 Then
                    ' Opens the dialog modally while the cell edit starts, then uses an empty
                    ' label as the editor.
                    MytmpLabel.SetBounds(e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 10, e.CellBounds.Height)
                    MytmpLabel.Font = New Font(pfc.Families(0), 10)

                    Dim pf1 As New frmInputPidAudioMultiBox
                    pf1.ShowDialog()


                    e.Control = MytmpLabel

                End If


                'caricamento preferiti della lingua audio

                If riga.tipo = TipoVal._multi_string Then

                    ' For the impostDecoder row, the text of row 13 (the system type) picks which
                    ' of two frmCaricaPref setups opens. The two branches differ only in the
                    ' wtb_TipoSistema entry, at position 3 or 4, and in wsettingType. Because And
                    ' does not short-circuit, row 13 is read for every multi-string row.
                    MytmpLabel.SetBounds(e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 10, e.CellBounds.Height)
                    MytmpLabel.Font = New Font(pfc.Families(0), 10)
                    If riga.ordgroup = ipg.impostDecoder And olvProfiliSetting.Items.Item(13).SubItems(2).Text = wtb_TipoSistema(3).Descrizione Then
                        MytmpLabel.Text = e.Value
                        MytmpLabel.Name = riga.ordgroup
                        Dim f1 As New frmCaricaPref
                        f1.wsettingType = 3
                        f1.ShowDialog()
                        ' An empty buffer_setting leaves the label at the old value, so cancelling
                        ' the dialog keeps the setting.
                        MytmpLabel.Text = If(f1.buffer_setting = "", MytmpLabel.Text, f1.buffer_setting)
                        f1.Dispose()

                    End If
                    If riga.ordgroup = ipg.impostDecoder And olvProfiliSetting.Items.Item(13).SubItems(2).Text = wtb_TipoSistema(4).Descrizione Then
                        MytmpLabel.Text = e.Value
                        MytmpLabel.Name = riga.ordgroup
                        Dim f1 As New frmCaricaPref
                        f1.wsettingType = 4
                        f1.ShowDialog()
                        MytmpLabel.Text = If(f1.buffer_setting = "", MytmpLabel.Text, f1.buffer_setting)
                        f1.Dispose()

                    End If
                    ' When neither branch matches, the label editor stays empty.
                    e.Control = MytmpLabel
                End If

                ' Plain string rows get a text box that starts with the current value, with the
                ' row number as its Name.
                If riga.tipo = TipoVal._string Then
                    MytmpTextBox.SetBounds(e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 10, e.CellBounds.Height)
                    MytmpTextBox.Font = New Font(pfc.Families(0), 10)
                    MytmpTextBox.Text = e.Value
                    MytmpTextBox.Name = riga.ordgroup
                    e.Control = MytmpTextBox
                End If


        End Select


    End Sub
    ''' <summary>
    ''' Runs when the Settings combo selection changes. It blanks rows 10 to 12 and then fills the
    ''' directory rows with the fixed paths for the chosen SettingType. selectedindex is the
    ''' position in the combo list, which is wtb_TipoSistema without key 6, and it is compared
    ''' directly with SettingType values.
    ''' </summary>
    Private Sub MytmpComboxBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender.name = ipg.Settings Then
            ' Both the visible subitem text and tb_buff are written. btSalva_Click reads the
            ' subitem text, while later redraws use the Buff values.
            Me.olvProfiliSetting.Items(10).SubItems(2).Text = ""
            Me.olvProfiliSetting.Items(11).SubItems(2).Text = ""
            Me.olvProfiliSetting.Items(12).SubItems(2).Text = ""
            tb_buff(10).Valore = ""
            tb_buff(11).Valore = ""

            If sender.selectedindex = SettingType.Enigma2_V4 Then
                Me.olvProfiliSetting.Items(10).SubItems(2).Text = "/etc/tuxbox/"
                Me.olvProfiliSetting.Items(11).SubItems(2).Text = "/etc/enigma2/"
                Me.olvProfiliSetting.Items(12).SubItems(2).Text = ""
                tb_buff(10).Valore = "/etc/tuxbox/"
                tb_buff(11).Valore = "/etc/enigma2/"

            End If

            If sender.selectedindex = SettingType.Enigma2_V5 Then
                Me.olvProfiliSetting.Items(10).SubItems(2).Text = "/etc/tuxbox/"
                Me.olvProfiliSetting.Items(11).SubItems(2).Text = "/etc/enigma2/"
                Me.olvProfiliSetting.Items(12).SubItems(2).Text = ""
                tb_buff(10).Valore = "/etc/tuxbox/"
                tb_buff(11).Valore = "/etc/enigma2/"
            End If

            If sender.selectedindex = SettingType.NeutrinoAPI4 Then
                Me.olvProfiliSetting.Items(10).SubItems(2).Text = "/var/tuxbox/config/"
                Me.olvProfiliSetting.Items(11).SubItems(2).Text = "/var/tuxbox/config/zapit/"
                Me.olvProfiliSetting.Items(12).SubItems(2).Text = ""
                tb_buff(10).Valore = "/var/tuxbox/config/"
                tb_buff(11).Valore = "/var/tuxbox/config/zapit/"
            End If

            If sender.selectedindex = SettingType.AzBox Then
                Me.olvProfiliSetting.Items(10).SubItems(2).Text = "/DISK2/"
                Me.olvProfiliSetting.Items(11).SubItems(2).Text = ""
                Me.olvProfiliSetting.Items(12).SubItems(2).Text = ""


                tb_buff(10).Valore = "/DISK2/"
                tb_buff(11).Valore = ""
            End If

            If sender.selectedindex = SettingType.Spark Then
                Me.olvProfiliSetting.Items(10).SubItems(2).Text = ""
                Me.olvProfiliSetting.Items(11).SubItems(2).Text = ""
                Me.olvProfiliSetting.Items(12).SubItems(2).Text = "---"
                tb_buff(10).Valore = ""
                tb_buff(11).Valore = ""
                tb_buff(12).Valore = "-----"
            End If

            olvProfiliSetting.RefreshObject(tb_Profili)
        End If

    End Sub

    ''' <summary>
    ''' The index last chosen with a mouse press. olvProfili_MouseUp restores it when a click leaves
    ''' nothing selected.
    ''' </summary>
    Dim flag_selectedindex As Integer = -1
    Private Sub olvProfili_FormatRow(ByVal sender As Object, ByVal e As BrightIdeasSoftware.FormatRowEventArgs) Handles olvProfili.FormatRow
        ' Only the first column gets the shared row font; the other subitems keep the default.
        e.Item.SubItems(0).Font = FontRighe(e.Item.Font.Size)

        ' Marks the default profile in red by exact name match. A renamed or deleted default
        ' therefore changes colour only after profDefault is updated.
        If e.Item.SubItems(0).Text = riga_chiave.profDefault Then

            e.Item.ForeColor = Color.Red
        End If

    End Sub

    ''' <summary>
    ''' Reloads the grid only when something is selected. Clearing the selection leaves the last
    ''' profile's rows on screen.
    ''' </summary>
    Private Sub olvProfili_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles olvProfili.SelectedIndexChanged
        If olvProfili.SelectedObject IsNot Nothing Then

            pos_profili = olvProfili.SelectedIndex
            CaricaTPPropertyGrid(tb_Profili(olvProfili.SelectedIndex))
        End If

    End Sub
    ''' <summary>
    ''' Validates the edited name, then writes the grid back by row index into the selected profile
    ''' and into riga_chiave. Nothing is written to the registry until btChiudi_Click. Example: with
    ''' A (id 0) and B (id 1), editing A and typing "B" finds one other profile with that name, so
    ''' the save is refused.
    ''' </summary>
    Private Sub btSalva_Click(sender As System.Object, e As System.EventArgs) Handles btSalva.Click


        ' A refused save also clears flag_modificato, so the pending edits are not offered for
        ' saving again.
        If tb_Profili.Where(Function(tb1) tb1.Profilo = olvProfiliSetting.Items(0).SubItems(2).Text And tb1.idProfilo <> olvProfili.SelectedItem.RowObject.idprofilo).Count = 1 Then
            Dim f As New frmMessageBox("Display", messageIcon.Errore, Replace(msg045, "XXX", olvProfiliSetting.Items(0).SubItems(2).Text))
            f.ShowDialog()
            Me.Refresh()
            flag_modificato = False
            Exit Sub
        End If
        'riassegna eventuali valori modificati nella propertyGrid riferiti a profili
        'assegna i valori attuali
        'Riassegna proprieta utente
        For Each tb1 As SottochiaveProfili In From tbapp1 In tb_Profili Where tbapp1.idProfilo = olvProfili.SelectedItem.RowObject.idprofilo
            'imposta il profilo di Default

            If riga_chiave.profDefault = tb1.Profilo And tb1.Profilo <> Me.olvProfiliSetting.Items.Item(0).SubItems(2).Text Then
                ' Keeps the default pointing at the same profile when that profile is renamed.
                riga_chiave.profDefault = Me.olvProfiliSetting.Items.Item(0).SubItems(2).Text 'Identificativo di Profilo
            End If

            ' Row 7 is skipped because disponibile is global and is saved into riga_chiave below.
            tb1.Profilo = Me.olvProfiliSetting.Items.Item(0).SubItems(2).Text 'Identificativo di Profilo
            tb1.user = Me.olvProfiliSetting.Items.Item(1).SubItems(2).Text 'User
            tb1.password = Me.olvProfiliSetting.Items.Item(2).SubItems(2).Text 'Password
            tb1.indirizzo = Me.olvProfiliSetting.Items.Item(3).SubItems(2).Text 'Indirizzo
            tb1.portaTelnet = Me.olvProfiliSetting.Items.Item(4).SubItems(2).Text 'Porta Telnet
            tb1.portaFTP = Me.olvProfiliSetting.Items.Item(5).SubItems(2).Text 'Porta FTP
            tb1.ftpPassivo = Me.olvProfiliSetting.Items.Item(6).SubItems(2).Text 'FTP-Passivo
            tb1.portaStreaming = Me.olvProfiliSetting.Items.Item(8).SubItems(2).Text 'Porta Streaming
            tb1.portaHTTP = Me.olvProfiliSetting.Items.Item(9).SubItems(2).Text 'Porta http
            tb1.dir1 = Me.olvProfiliSetting.Items.Item(10).SubItems(2).Text 'directory 1
            tb1.dir2 = Me.olvProfiliSetting.Items.Item(11).SubItems(2).Text 'directory 2

            tb1.impostDecoder = Me.olvProfiliSetting.Items.Item(12).SubItems(2).Text

            ' The description shown in row 13 is mapped back to its key. First throws if the text
            ' matches no entry.
            tb1.settings = wtb_TipoSistema.First(Function(tb) tb.Descrizione = Me.olvProfiliSetting.Items.Item(13).SubItems(2).Text).key

            tb1.codSetting = wtb_TipoSistema.First(Function(tb) tb.Descrizione = Me.olvProfiliSetting.Items.Item(13).SubItems(2).Text).key
        Next

        'Riassegna proprieta di sistema
        riga_chiave.Lingua = Me.olvProfiliSetting.Items.Item(14).SubItems(2).Text   'Lingua
        ' CBool accepts "True" or "False" or a number. Any other text in row 15 throws here, after
        ' the profile fields were already updated.
        riga_chiave.numerapreferiti = CBool(Me.olvProfiliSetting.Items.Item(15).SubItems(2).Text) 'numera preferiti 

        riga_chiave.Proxy = Me.olvProfiliSetting.Items.Item(16).SubItems(2).Text 'Proxy 
        riga_chiave.urlProxy = Me.olvProfiliSetting.Items.Item(17).SubItems(2).Text 'url proxy 
        riga_chiave.portProxy = Me.olvProfiliSetting.Items.Item(18).SubItems(2).Text 'porta proxy 
        riga_chiave.userProxy = Me.olvProfiliSetting.Items.Item(19).SubItems(2).Text 'user proxy
        riga_chiave.passwordProxy = Me.olvProfiliSetting.Items.Item(20).SubItems(2).Text 'password proxy
        riga_chiave.disponibile = Me.olvProfiliSetting.Items.Item(7).SubItems(2).Text 'disponibile


        flag_modificato = False

        ' The list is rebuilt so a renamed profile shows its new name.
        Dim tbs = From tbapp In tb_Profili Select New With {Key .idProfilo = tbapp.idProfilo, Key .desProfilo = tbapp.Profilo}

        With olvProfili

            .SetObjects(tbs)
            .Refresh()
        End With

        ' Puts the selection back on the edited profile's position after the list is rebuilt.
        olvProfili.SelectedIndex = pos_profili
    End Sub
    ''' <summary>
    ''' Handles a mouse press on the list and on btChiudi. Before switching profile or closing, it
    ''' offers to save pending edits, and a yes runs btSalva_Click. When no profile is selected
    ''' nothing runs here, and closing is left to btChiudi's Click handler.
    ''' </summary>
    Private Sub olvProfili_Selected(sender As System.Object, e As System.EventArgs) Handles olvProfili.MouseDown, btChiudi.MouseDown
        If olvProfili.SelectedObject IsNot Nothing Then
            If flag_modificato Then

                Dim f As New frmMessageBox("input", messageIcon.info, msg016)
                f.ShowDialog()
                Me.Refresh()

                If f.Risposta Then
                    btSalva_Click(sender, e)

                Else
                    flag_modificato = False
                End If

            End If
            ' sender is late-bound, so the control's Name decides whether to close or to load the
            ' clicked profile.
            If sender.name = "btChiudi" Then
                btChiudi_Click(sender, e)
                Exit Sub
            Else
                flag_selectedindex = sender.selectedindex
                pos_profili = olvProfili.SelectedIndex
                CaricaTPPropertyGrid(tb_Profili(olvProfili.SelectedIndex))
            End If


        End If
    End Sub
    Private Sub olvProfili_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles olvProfili.MouseUp
        ' Clicking empty space in the list clears the selection; this restores the last index
        ' picked by a mouse press.
        If sender.selectedindex = -1 Then
            olvProfili.SelectedIndex = flag_selectedindex
        End If
    End Sub
    ''' <summary>
    ''' Persists all in-memory state. The whole key tree is deleted and recreated, so profiles
    ''' deleted or renamed in the form leave no stale subkeys. Profiles with the same name are
    ''' written into one subkey, and later profiles overwrite earlier values.
    ''' </summary>
    Private Sub btChiudi_Click(sender As System.Object, e As System.EventArgs) Handles btChiudi.Click
        If regKey IsNot Nothing Then
            Registry.CurrentUser.DeleteSubKeyTree("eSettings+", True)
        End If

        Dim regKey_tmp As RegistryKey = Registry.CurrentUser.CreateSubKey("eSettings+")

        ' After the default profile was deleted, profDefault is empty, so the first remaining
        ' profile becomes the default.
        If riga_chiave.profDefault = "" Then riga_chiave.profDefault = tb_Profili(0).Profilo

        regKey_tmp.SetValue("Default", riga_chiave.profDefault)
        regKey_tmp.SetValue("Lingua", riga_chiave.Lingua)
        regKey_tmp.SetValue("numerapreferiti", riga_chiave.numerapreferiti)
        regKey_tmp.SetValue("Filepath", riga_chiave.filepath)
        regKey_tmp.SetValue("Info", riga_chiave.Info)
        regKey_tmp.SetValue("Proxy", riga_chiave.Proxy)
        regKey_tmp.SetValue("urlProxy", riga_chiave.urlProxy)
        regKey_tmp.SetValue("portProxy", riga_chiave.portProxy)
        regKey_tmp.SetValue("userProxy", riga_chiave.userProxy)
        regKey_tmp.SetValue("passwordProxy", riga_chiave.passwordProxy)
        regKey_tmp.SetValue("disponibile", riga_chiave.disponibile)
        regKey_tmp.SetValue("FTP_Proxy", riga_chiave.FTP_Proxy)
        regKey_tmp.SetValue("FTP_urlProxy", riga_chiave.FTP_urlProxy)
        regKey_tmp.SetValue("FTP_portProxy", riga_chiave.FTP_portProxy)
        regKey_tmp.SetValue("FTP_userProxy", riga_chiave.FTP_userProxy)
        regKey_tmp.SetValue("FTP_passwordProxy", riga_chiave.FTP_passwordProxy)
        regKey_tmp.SetValue("FTP_pathEditor", riga_chiave.FTP_pathEditor)


        For Each tb1 As SottochiaveProfili In tb_Profili

            ' Mid on an empty string returns an empty string, so an empty directory is saved as
            ' "/". "etc/x" becomes "/etc/x", and a path that already starts with "/" is kept.
            If Mid(tb1.dir1, 1, 1) <> "/" Then tb1.dir1 = "/" + tb1.dir1
            If Mid(tb1.dir2, 1, 1) <> "/" Then tb1.dir2 = "/" + tb1.dir2


            Dim kevalProfile As RegistryKey
            ' CreateSubKey treats a backslash in the name as a path separator, so such a profile
            ' name creates nested keys.
            kevalProfile = regKey_tmp.CreateSubKey(tb1.Profilo)
            kevalProfile.SetValue("User", tb1.user)
            kevalProfile.SetValue("Password", tb1.password)
            kevalProfile.SetValue("Indirizzo", tb1.indirizzo)
            kevalProfile.SetValue("FTPPassivo", tb1.ftpPassivo)
            kevalProfile.SetValue("PortaFTP", tb1.portaFTP)
            kevalProfile.SetValue("PortaTelnet", tb1.portaTelnet)
            kevalProfile.SetValue("portaStreaming", tb1.portaStreaming)
            kevalProfile.SetValue("portaHTTP", tb1.portaHTTP)
            kevalProfile.SetValue("Dir1", tb1.dir1)
            kevalProfile.SetValue("Dir2", tb1.dir2)
            kevalProfile.SetValue("impostDecoder", tb1.impostDecoder)
            kevalProfile.SetValue("Settings", tb1.settings)
            kevalProfile.SetValue("CodSettings", tb1.codSetting)
        Next tb1

        ' Shared state is updated so the rest of the program sees the new language and numbering
        ' option, and eSettings is retranslated right away.
        s_Lingua = riga_chiave.Lingua
        flag_numeri_canali_pref = riga_chiave.numerapreferiti

        eSettings.ImpostaLingua()
        Me.Cursor = Cursors.Default
        ' This exit leaves Tag as "OFF", while bt_close_Click sets Nothing, so the two ways of
        ' closing are distinguishable.
        Me.Tag = "OFF"

        Me.Dispose()


    End Sub
    ''' <summary>
    ''' Adds a profile named "New profile" and refuses a second one with that exact name. The new id
    ''' is the highest existing id plus one, so ids 0, 1 and 3 give 4. Max needs at least one
    ''' profile, which cmsiProfilo_Cancella_Click keeps true.
    ''' </summary>
    Private Sub cmsiProfilo_Aggiungi_Click(sender As System.Object, e As System.EventArgs) Handles cmsiProfilo_Aggiungi.Click
        Dim tb_pf As New SottochiaveProfili

        ' Before the grid has ever been filled, the new profile gets id 0 and no name.
        If tb_buff Is Nothing Then
            tb_pf.idProfilo = 0
        Else
            If tb_Profili.Where(Function(tb1) tb1.Profilo = "New profile").Count = 1 Then 'profilo esistente
                Dim f As New frmMessageBox("Display", messageIcon.Errore, Replace(msg045, "XXX", "New profile"))
                f.ShowDialog()
                Me.Refresh()

                Exit Sub
            Else
                tb_pf.idProfilo = tb_Profili.Select(Function(tb) tb.idProfilo).Max + 1
                tb_pf.Profilo = "New profile"
            End If

        End If

        tb_Profili.Add(tb_pf)
        Dim tbs = From tbapp In tb_Profili Select New With {Key .idProfilo = tbapp.idProfilo, Key .desProfilo = tbapp.Profilo}

        With olvProfili
            .SetObjects(tbs)
            .Refresh()
        End With
        ' Selection moves to the first row, not to the new profile, which is appended at the end.
        olvProfili.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Deletes the selected profile by id but never the last one (msg017). Clearing profDefault
    ''' when the default is deleted makes btChiudi_Click fall back to the first profile.
    ''' </summary>
    Private Sub cmsiProfilo_Cancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsiProfilo_Cancella.Click
        If Me.olvProfili.SelectedObject IsNot Nothing Then
            If tb_Profili.Count = 1 Then
                Dim f As New frmMessageBox("display", messageIcon.info, msg017)
                f.ShowDialog()
                Me.Refresh()

                Exit Sub
            Else
                Dim idprofilo As Integer = olvProfili.SelectedObject.idprofilo
                tb_Profili.RemoveAll(Function(f) f.idProfilo = idprofilo)

                ' imposta profilo di default

                If olvProfili.SelectedObject.desprofilo = riga_chiave.profDefault Then
                    riga_chiave.profDefault = ""

                End If
                Dim tbs = From tbapp In tb_Profili Select New With {Key .idProfilo = tbapp.idProfilo, Key .desProfilo = tbapp.Profilo}

                With olvProfili
                    .SetObjects(tbs)
                    .Refresh()
                End With
                olvProfili.SelectedIndex = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' Translates control texts, labels, tooltips and group headers with CercaTraduzione, and does
    ''' nothing when s_Lingua is empty. It runs from New, before Load, so it uses the s_Lingua set
    ''' before the form is created, not the value Load reads later.
    ''' </summary>
    Sub ImpostaLingua()

        If s_Lingua <> "" Then
            '
            'Traduce la Text delle Label
            '
            btSalva.Text = CercaTraduzione("salva", s_Lingua)
            btChiudi.Text = CercaTraduzione("chiudi", s_Lingua)

            lblInfomessage.Text = msg043
            ToolTip1.SetToolTip(Me.btChiudi, CercaTraduzione("salvadati", s_Lingua))
            btTestConnessione.Text = CercaTraduzione("TestConnessione", s_Lingua)

            cmsiProfilo_Aggiungi.Text = CercaTraduzione("aggiungiprofilo", s_Lingua)
            cmsiProfilo_Cancella.Text = CercaTraduzione("cancellaprofilo", s_Lingua)
            cmsiProfilo_Default.Text = CercaTraduzione("profilodefault", s_Lingua)

            '
            'Traduce la descrizione della proprietà

            des_Profilo = CercaTraduzione("des_Profilo", s_Lingua)
            des_Lingua = CercaTraduzione("des_Lingua", s_Lingua)
            des_numerapreferiti = CercaTraduzione("des_numerapreferiti", s_Lingua)
            des_User = CercaTraduzione("des_User", s_Lingua)
            des_Password = CercaTraduzione("des_Password", s_Lingua)
            des_Indirizzo = CercaTraduzione("des_Indirizzo", s_Lingua)
            des_PortaTelnet = CercaTraduzione("des_PortaTelnet", s_Lingua)
            des_PortaFTP = CercaTraduzione("des_PortaFTP", s_Lingua)
            des_FTPpassivo = CercaTraduzione("des_FTPpassivo", s_Lingua)
            des_portStreaming = CercaTraduzione("des_portStreaming", s_Lingua)
            des_porthttp = CercaTraduzione("des_porthttp", s_Lingua)
            des_Directory1 = CercaTraduzione("des_Directory1", s_Lingua)
            des_Directory2 = CercaTraduzione("des_Directory2", s_Lingua)
            des_impostdecoder = CercaTraduzione("des_impostdecoder", s_Lingua)
            des_Settings = CercaTraduzione("des_Settings", s_Lingua)
            des_Proxy = CercaTraduzione("des_Proxy", s_Lingua)
            des_urlProxy = CercaTraduzione("des_urlProxy", s_Lingua)
            des_portProxy = CercaTraduzione("des_portProxy", s_Lingua)
            des_userProxy = CercaTraduzione("des_userProxy", s_Lingua)
            des_passwordProxy = CercaTraduzione("des_passwordProxy", s_Lingua)
            ' The disponibile row is always shown with an empty label and tooltip.
            des_disponibile = ""
            tip_Profilo = CercaTraduzione("tip_Profilo", s_Lingua)
            tip_Lingua = CercaTraduzione("tip_Lingua", s_Lingua)
            tip_numerapreferiti = CercaTraduzione("tip_numerapreferiti", s_Lingua)
            tip_User = CercaTraduzione("tip_User", s_Lingua)
            tip_Password = CercaTraduzione("tip_Password", s_Lingua)
            tip_Indirizzo = CercaTraduzione("tip_Indirizzo", s_Lingua)
            tip_PortaTelnet = CercaTraduzione("tip_PortaTelnet", s_Lingua)
            tip_PortaFTP = CercaTraduzione("tip_PortaFTP", s_Lingua)
            tip_FTPpassivo = CercaTraduzione("tip_FTPpassivo", s_Lingua)
            tip_portStreaming = CercaTraduzione("tip_portStreaming", s_Lingua)
            tip_porthttp = CercaTraduzione("tip_porthttp", s_Lingua)
            tip_Directory1 = CercaTraduzione("tip_Directory1", s_Lingua)
            tip_Directory2 = CercaTraduzione("tip_Directory2", s_Lingua)
            tip_impostdecoder = CercaTraduzione("tip_impostdecoder", s_Lingua)
            tip_Settings = CercaTraduzione("tip_Settings", s_Lingua)
            tip_Proxy = CercaTraduzione("tip_Proxy", s_Lingua)
            tip_urlProxy = CercaTraduzione("tip_urlProxy", s_Lingua)
            tip_portProxy = CercaTraduzione("tip_portProxy", s_Lingua)
            tip_userProxy = CercaTraduzione("tip_userProxy", s_Lingua)
            tip_passwordProxy = CercaTraduzione("tip_passwordProxy", s_Lingua)
            tip_disponibile = ""

            des_Gruppo(1) = CercaTraduzione("profilo", s_Lingua)
            des_Gruppo(2) = CercaTraduzione("varie", s_Lingua)
            des_Gruppo(3) = CercaTraduzione("proxy", s_Lingua)

            Me.lblTesto.Text = CercaTraduzione("configura", s_Lingua)
        End If
    End Sub
    ''' <summary>
    ''' Holds the global settings from Load until btChiudi_Click writes them back; profile rows and
    ''' the grid also read it.
    ''' </summary>
    Dim riga_chiave As New chiaveProfili
    ''' <summary>
    ''' InitializeComponent must run before ImpostaLingua, which sets the texts of the controls it
    ''' creates.
    ''' </summary>
    Public Sub New()

        ' Chiamata richiesta da progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        ImpostaLingua()
        ImpostaFont(Me)
        ImpostaFont(cmsProfili)

    End Sub
    ''' <summary>
    ''' Tests the values currently in the grid, saved or not. It checks the address, internet
    ''' access, the network and a ping, then opens FTP and checks a directory, and it reports a
    ''' single message.
    ''' </summary>
    Private Sub btTestConnessione_Click(sender As System.Object, e As System.EventArgs) Handles btTestConnessione.Click

        Dim s_msg As String = ""
        Dim i_msgtype As Integer = 0
        'se profilo non esistente uscita
        Dim wprofilo = tb_Profili(olvProfili.SelectedIndex)
        ' The system key is derived from the description shown in row 13, as in btSalva_Click, and
        ' First throws if nothing matches.
        Dim sys As Integer = Modulo_Generico.wtb_TipoSistema.First(Function(tb) tb.Descrizione = Me.olvProfiliSetting.Items.Item(13).SubItems(2).Text).key


        'Ping per l'ip in uso 
        Dim testPing As New PingTest 'Classe di controllo file
        If testPing.IsAddressValid(Me.olvProfiliSetting.Items.Item(3).SubItems(2).Text) = False Then
            Dim f As New frmMessageBox("Display", messageIcon.Errore, msg023)
            f.ShowDialog()
            Me.Refresh()
            Exit Sub
        End If

        'Test connessione a Internet
        Dim objFTP As New ftp
        Dim flag_directoryOK As Boolean
        'provo la connesssione Internet 
        If objFTP.ConnessioneInternet = False Then
            s_msg = msg024
            i_msgtype = 5
        Else
            If My.Computer.Network.IsAvailable = False Then

                s_msg = msg022
                i_msgtype = 5
            End If

            If My.Computer.Network.Ping(Me.olvProfiliSetting.Items.Item(3).SubItems(2).Text) = False Then

                s_msg = msg018
                i_msgtype = 5
            Else

                Dim myftp = New ftp
                ' Arguments come from rows 3 (address), 1 (user), 2 (password), 5 (FTP port), 6
                ' (passive flag), 17 (proxy URL), 19 (proxy user) and 20 (proxy password).
                If myftp.OpenFTP(Me.olvProfiliSetting.Items.Item(3).SubItems(2).Text, Me.olvProfiliSetting.Items.Item(1).SubItems(2).Text, Me.olvProfiliSetting.Items.Item(2).SubItems(2).Text, Me.olvProfiliSetting.Items.Item(5).SubItems(2).Text, Me.olvProfiliSetting.Items.Item(6).SubItems(2).Text, Me.olvProfiliSetting.Items.Item(17).SubItems(2).Text, Me.olvProfiliSetting.Items.Item(19).SubItems(2).Text, Me.olvProfiliSetting.Items.Item(20).SubItems(2).Text) = True Then
                    ' The directory in row 11 is checked only for system keys 0, 1 and 5. For any
                    ' other key, flag_directoryOK keeps its default False, so msg020 is shown.
                    If sys = 0 Or sys = 1 Then
                        flag_directoryOK = myftp.isSystemOK(Me.olvProfiliSetting.Items.Item(11).SubItems(2).Text)


                    End If

                    If sys = 5 Then
                        flag_directoryOK = myftp.isSystemOK(Me.olvProfiliSetting.Items.Item(11).SubItems(2).Text)


                    End If

                    If flag_directoryOK = False Then
                        s_msg = msg020
                        i_msgtype = 0
                    Else
                        s_msg = msg019
                        i_msgtype = 1
                    End If

                Else
                    s_msg = msg021
                    i_msgtype = 0
                End If
                ' Closed whether or not the open succeeded.
                myftp.CloseFTP()
            End If

        End If

        ' i_msgtype is passed as the message icon value.
        Dim f1 As New frmMessageBox("Display", i_msgtype, s_msg)
        f1.ShowDialog()
        Me.Refresh()

    End Sub
    ''' <summary>
    ''' Makes the selected profile the default. With several selected, the last one enumerated wins.
    ''' The list is rebuilt so FormatRow recolours it, and the change is stored only by
    ''' btChiudi_Click.
    ''' </summary>
    Private Sub ProfiloDiDefaultToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles cmsiProfilo_Default.Click

        If olvProfili.SelectedObject IsNot Nothing Then
            'imposta il profilo di Default
            For Each obj As Object In olvProfili.SelectedObjects
                riga_chiave.profDefault = obj.desprofilo
            Next

            Dim tbs = From tbapp In tb_Profili Select New With {Key .idProfilo = tbapp.idProfilo, Key .desProfilo = tbapp.Profilo}

            With olvProfili

                .SetObjects(tbs)
                .Refresh()
            End With
            olvProfili.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' True while the left button is held on lblTesto; MoveForm_MousePosition is the press point in
    ''' label coordinates.
    ''' </summary>
    Public MoveForm As Boolean
    Public MoveForm_MousePosition As Point
    ''' <summary>
    ''' Starts dragging the form by its title label, since the form draws its own border.
    ''' </summary>
    Public Sub MoveForm_MouseDown(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseDown
        ' Ottiene la posizione del controllo al momento in cui si verifica l'evento MouseDown
        '   e.Button e ButtonPressed limita la lettura dell'evento a clic sugli oggetti indicati 

        If e.Button = MouseButtons.Left Then

            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            'memorizza il punto di partenza
            MoveForm_MousePosition = e.Location

        End If

    End Sub

    ''' <summary>
    ''' The label moves with the form, so each move shifts the form by the pointer's offset from the
    ''' press point. A press at (10,5) and a move to (30,8) shift it by (20,3).
    ''' </summary>
    Public Sub MoveForm_MouseMove(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseMove

        If MoveForm Then

            'Imposta lo spostamento del controllo 
            Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)

        End If

    End Sub

    Public Sub MoveForm_MouseUp(sender As Object, e As MouseEventArgs) Handles lblTesto.MouseUp

        If e.Button = MouseButtons.Left Then

            MoveForm = False
            Me.Cursor = Cursors.Default

        End If

    End Sub

    ''' <summary>
    ''' Draws a one-pixel gray frame around the client area.
    ''' </summary>
    Private Sub frmConfigura_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub

    ''' <summary>
    ''' Closes without writing the registry. Changes already made to the shared tb_Profili stay in
    ''' memory.
    ''' </summary>
    Private Sub bt_close_Click(sender As System.Object, e As System.EventArgs) Handles bt_close.Click
        Me.Cursor = Cursors.Default
        Me.Tag = Nothing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Applies the same sized font to the label, type and value subitems of each property row.
    ''' </summary>
    Private Sub olvProfiliSetting_FormatRow(ByVal sender As Object, ByVal e As BrightIdeasSoftware.FormatRowEventArgs) Handles olvProfiliSetting.FormatRow
        ' Cambia il font del controllo ObjectlistObject
        Dim fontRiga = FontRighe(e.Item.Font.Size)
        e.Item.SubItems(0).Font = fontRiga
        e.Item.SubItems(1).Font = fontRiga
        e.Item.SubItems(2).Font = fontRiga
    End Sub

End Class
