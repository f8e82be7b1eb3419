' Lets the user browse, add, edit and delete connection profiles stored under the HKCU key
' eSettings+, plus a few global settings stored on that key itself. LeggiRegistro fills tb_Profili
' and riga_chiave. Picking an entry in lbProfili rebuilds tb_buff through CaricaTPPropertyGrid and
' shows it, grouped, in the ObjectListView olvProfiliSetting. Cell edits go through type-specific
' editors chosen in ObjectListView1_CellEditStarting, and btSalva_Click copies the grid's value
' column back into tb_Profili and riga_chiave, reading rows by their ipg positions. ScriviRegistro
' rewrites the whole key from those in-memory lists, and the visibility of btCancella tells the
' save code whether it is editing an existing profile or adding a new one.
Imports BrightIdeasSoftware
Imports Microsoft.Win32


Public Class Form1
    ''' <summary>
    ''' Row labels for the grid, one per setting. They stay empty unless ImpostaLingua finds a
    ''' non-empty s_Lingua and fills them with CercaTraduzione lookups.
    ''' </summary>
    Private des_Profilo As String = ""
    Private des_Lingua As String = ""
    Private des_numerapreferiti As String = ""
    Private des_User As String = ""
    Private des_Password As String = ""
    Private des_Indirizzo As String = ""
    Private des_PortaTelnet As String = ""
    Private des_PortaFTP As String = ""
    Private des_FTPpassivo As String = ""
    Private des_Directory1 As String = ""
    Private des_Directory2 As String = ""
    Private des_impostdecoder As String = ""
    Private des_Settings As String = ""
    Private des_Proxy As String = ""
    Private des_urlProxy As String = ""
    Private des_portProxy As String = ""
    Private des_userProxy As String = ""
    Private des_passwordProxy As String = ""
    Private des_portStreaming As String = ""
    Private des_porthttp As String = ""

    ''' <summary>
    ''' Tooltip notes paired with the labels above. Each one is handed to a row and later shown in
    ''' lblInfo by olv_CellToolTipShowing.
    ''' </summary>
    Private tip_Profilo As String = ""
    Private tip_Lingua As String = ""
    Private tip_numerapreferiti As String = ""
    Private tip_User As String = ""
    Private tip_Password As String = ""
    Private tip_Indirizzo As String = ""
    Private tip_PortaTelnet As String = ""
    Private tip_PortaFTP As String = ""
    Private tip_FTPpassivo As String = ""
    Private tip_Directory1 As String = ""
    Private tip_Directory2 As String = ""
    Private tip_impostdecoder As String = ""
    Private tip_Settings As String = ""
    Private tip_Proxy As String = ""
    Private tip_urlProxy As String = ""
    Private tip_portProxy As String = ""
    Private tip_userProxy As String = ""
    Private tip_passwordProxy As String = ""
    Private tip_portStreaming As String = ""
    Private tip_porthttp As String = ""
    ''' <summary>
    ''' Row positions of the settings grid. CaricaTPPropertyGrid builds its rows in this order,
    ''' passing the same ordinal as the last argument, and the save and preset code read
    ''' olvProfiliSetting.Items and tb_buff by these values, so the array order and this enum must
    ''' change together.
    ''' </summary>
    Enum ipg As Integer
        Profilo = 0
        User = 1
        Password = 2
        Indirizzo = 3
        PortaTelnet = 4
        PortaFTP = 5
        FTPpassivo = 6
        PortaStreaming = 7
        PortaHTTP = 8
        Directory1 = 9
        Directory2 = 10
        impostDecoder = 11
        Settings = 12
        Lingua = 13
        numerapreferiti = 14
        Proxy = 15
        urlProxy = 16
        portProxy = 17
        userProxy = 18
        passwordProxy = 19
    End Enum
    ''' <summary>
    ''' Global values stored on the root key (Lingua, numerapreferiti, Proxy and its details,
    ''' profDefault, filepath, Info). They are shared by every profile and shown in the last rows of
    ''' the grid whichever profile is selected.
    ''' </summary>
    Private riga_chiave As New chiaveProfili
    ''' <summary>
    ''' Group headers, indexed 1 to 3 by the group numbers given to the rows. Index 0 is never
    ''' assigned here.
    ''' </summary>
    Dim des_Gruppo(3) As String
    ''' <summary>
    ''' Rows currently bound to olvProfiliSetting. The array is replaced on every
    ''' CaricaTPPropertyGrid call, so rows taken from an earlier load are no longer the ones shown.
    ''' </summary>
    Dim tb_buff() As Buff
    ''' <summary>
    ''' True while the grid is in new or edit mode; btEdit_Click passes it on to
    ''' CaricaTPPropertyGrid.
    ''' </summary>
    Dim flag_enable As Boolean = False
    ''' <summary>
    ''' Opened writable when the form is created. OpenSubKey returns Nothing when eSettings+ does
    ''' not exist, which ScriviRegistro checks before deleting the tree.
    ''' </summary>
    Dim regKey As RegistryKey = Registry.CurrentUser.OpenSubKey("eSettings+", True)

    ''' <summary>
    ''' Resets the buttons to view mode, reads the registry, then lists a new-profile entry at index
    ''' 0 followed by one entry per stored profile.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lbProfili.Items.Clear()
        '-----------------------
        ' carico la listbox dei profili
        '----------------------
        btEdit.Visible = True
        btSalva.Visible = False
        btCancella.Visible = False
        Me.flag_enable = False

        ' This call sits outside the Try, so a registry read error propagates out of Load instead
        ' of being swallowed below.
        LeggiRegistro()
        Try
            ' Index 0 is the entry that lbProfili_SelectedIndexChanged treats as "new profile", so
            ' stored profiles always start at index 1.
            Me.lbProfili.Items.Add("..aggiungi profilo")
            For Each riga As SottochiaveProfili In tb_Profili
                lbProfili.Items.Add(riga.Profilo)
            Next
            ' Selecting an index fires lbProfili_SelectedIndexChanged, which builds the grid. With
            ' only index 0 present, the form opens straight into new-profile mode and btEdit is
            ' hidden.
            If lbProfili.Items.Count > 1 Then
                ' Index 1 is whichever profile GetSubKeyNames returned first; profDefault is not
                ' consulted here.
                Me.lbProfili.SetSelected(1, True) 'seleziono il profilo di default
            Else
                Me.lbProfili.SetSelected(0, True)
                btEdit.Visible = False
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Index 0 loads a blank SottochiaveProfili with editable rows and shows only btSalva. Any
    ''' other index loads the profile whose name matches the list text, read-only, with btEdit
    ''' offered.
    ''' </summary>
    Private Sub lbProfili_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbProfili.SelectedIndexChanged
        If lbProfili.SelectedIndex = 0 Then
            ' A fresh SottochiaveProfili still needs a codSetting that matches some
            ' wtb_TipoSistema key, because CaricaTPPropertyGrid resolves it with First, which
            ' throws InvalidOperationException when nothing matches.
            Dim rsotto As New SottochiaveProfili
            CaricaTPPropertyGrid(riga_chiave, rsotto, True)
            btEdit.Visible = False
            btCancella.Visible = False
            btSalva.Visible = True
            Me.flag_enable = True
        Else
            ' The lookup is by profile name, so names must be unique in tb_Profili for a list
            ' entry and its record to correspond.
            CaricaTPPropertyGrid(riga_chiave, tb_Profili.Find(Function(f) f.Profilo = lbProfili.SelectedItem.ToString), False)
            btEdit.Visible = True
            btCancella.Visible = False
            btSalva.Visible = False
            Me.flag_enable = False
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds tb_buff from one profile plus riga_chiave and rebinds the grid. The parameter
    ''' flag_enable shadows the field. Rows 0 to 12 come from the profile with group 1, rows 13 and
    ''' 14 from riga_chiave with group 2, and rows 15 to 19 from riga_chiave with group 3. The
    ''' Settings row shows the Descrizione of the wtb_TipoSistema entry whose key equals codSetting.
    ''' Because btSalva_Click maps that text back by description, descriptions must be unique.
    ''' </summary>
    Sub CaricaTPPropertyGrid(ByVal riga_chiave As chiaveProfili, ByVal rw_sat As SottochiaveProfili, ByVal flag_enable As Boolean)
        '
        tb_buff = New Buff() { _
                                New Buff(1, Me.des_Profilo, rw_sat.Profilo, 0, Nothing, Me.tip_Profilo, flag_enable, 0), _
                                New Buff(1, Me.des_User, rw_sat.user, 0, Nothing, Me.tip_User, flag_enable, 1), _
                                New Buff(1, Me.des_Password, rw_sat.password, 0, Nothing, Me.tip_Password, flag_enable, 2), _
                                New Buff(1, Me.des_Indirizzo, rw_sat.indirizzo, 0, Nothing, Me.tip_Indirizzo, flag_enable, 3), _
                                New Buff(1, Me.des_PortaTelnet, rw_sat.portaTelnet, TipoVal._uint16, Nothing, Me.tip_PortaTelnet, flag_enable, 4), _
                                New Buff(1, Me.des_PortaFTP, rw_sat.portaFTP, TipoVal._uint16, Nothing, Me.tip_PortaFTP, flag_enable, 5), _
                                New Buff(1, Me.des_FTPpassivo, rw_sat.ftpPassivo, TipoVal._byte, Nothing, Me.tip_FTPpassivo, flag_enable, 6), _
                                New Buff(1, Me.des_portStreaming, rw_sat.portaStreaming, TipoVal._uint16, Nothing, Me.tip_portStreaming, flag_enable, 7), _
                                New Buff(1, Me.des_porthttp, rw_sat.portaHTTP, TipoVal._uint16, Nothing, Me.tip_porthttp, flag_enable, 8), _
                                New Buff(1, Me.des_Directory1, rw_sat.dir1, 0, Nothing, Me.tip_Directory1, flag_enable, 9), _
                                New Buff(1, Me.des_Directory2, rw_sat.dir2, 0, Nothing, Me.tip_Directory2, flag_enable, 10), _
                                New Buff(1, Me.des_impostdecoder, rw_sat.impostDecoder, TipoVal._multi_string, Nothing, Me.tip_impostdecoder, flag_enable, 11), _
                                New Buff(1, Me.des_Settings, wtb_TipoSistema.First(Function(f) f.key = rw_sat.codSetting).Descrizione, TipoVal._combo, wtb_TipoSistema, Me.tip_Settings, flag_enable, 12), _
                                New Buff(2, Me.des_Lingua, riga_chiave.Lingua, TipoVal._combo, wtb_Lingua, Me.tip_Lingua, flag_enable, 13), _
                                New Buff(2, Me.des_numerapreferiti, riga_chiave.numerapreferiti, TipoVal._byte, Nothing, Me.tip_numerapreferiti, flag_enable, 14), _
                                New Buff(3, Me.des_Proxy, riga_chiave.Proxy, TipoVal._byte, Nothing, Me.tip_Proxy, flag_enable, 15), _
                                New Buff(3, Me.des_urlProxy, riga_chiave.urlProxy, 0, Nothing, Me.tip_urlProxy, flag_enable, 16), _
                                New Buff(3, Me.des_portProxy, riga_chiave.portProxy, TipoVal._uint16, Nothing, Me.tip_portProxy, flag_enable, 17), _
                                New Buff(3, Me.des_userProxy, riga_chiave.userProxy, 0, Nothing, Me.tip_userProxy, flag_enable, 18), _
                                New Buff(3, Me.des_passwordProxy, riga_chiave.passwordProxy, 0, Nothing, Me.tip_passwordProxy, flag_enable, 19)}

        olvProfiliSetting.ShowItemToolTips = True
        ' The handler is removed before it is added because this method runs on every selection.
        ' Without the removal, each reload would add another subscription and lblInfo would be set
        ' once per call.
        RemoveHandler olvProfiliSetting.CellToolTipShowing, AddressOf olv_CellToolTipShowing
        AddHandler olvProfiliSetting.CellToolTipShowing, AddressOf olv_CellToolTipShowing
        ' The grid and every temporary editor use pfc.Families(0).
        olvProfiliSetting.Font = New Font(pfc.Families(0), 10, FontStyle.Regular)
        olvProfiliSetting.ShowGroups = True
        olvProfiliSetting.PrimarySortOrder = SortOrder.None
        olvProfiliSetting.SortGroupItemsByPrimaryColumn = False
        ' Rows whose Abiltato is False are disabled. Every row here receives the same flag_enable
        ' argument.
        olvProfiliSetting.DisableObjects(From tb1 In tb_buff Where tb1.Abiltato = False)

        ' Rows are grouped by OlvGroup, and each group's header text and image come from
        ' olvGroupFormatterDelegate.
        olvProfiliSetting.AlwaysGroupByColumn() = OlvGroup
        OlvGroup.GroupFormatter = AddressOf olvGroupFormatterDelegate

        ' A single click opens the editor supplied by ObjectListView1_CellEditStarting.
        olvProfiliSetting.CellEditActivation = BrightIdeasSoftware.ObjectListView.CellEditActivateMode.SingleClick
        olvProfiliSetting.SetObjects(tb_buff)

        Me.olvProfiliSetting.Refresh()
    End Sub

    ''' <summary>
    ''' Copies the hovered row's nota into lblInfo as a help line; the tooltip itself is left to
    ''' ObjectListView. The row object is reached by late binding.
    ''' </summary>
    Private Sub olv_CellToolTipShowing(ByVal sender As System.Object, ByVal e As BrightIdeasSoftware.ToolTipShowingEventArgs)
        Dim tb1 = olvProfiliSetting.GetItem(e.RowIndex).RowObject
        lblInfo.Text = tb1.nota
    End Sub

    ''' <summary>
    ''' The text of the first entry in ap.items serves two purposes: it is the ImageList1 key for
    ''' the header image, and, converted to a number, it is the des_Gruppo index. For example, text
    ''' "3" picks the image keyed "3" and the header looked up with "proxy". All members of ap are
    ''' reached by late binding.
    ''' </summary>
    Private Function olvGroupFormatterDelegate(ByVal ap As Object, ByVal x As BrightIdeasSoftware.GroupingParameters) As Object
        ap.titleimage = ImageList1.Images.Keys.Item(ImageList1.Images.IndexOfKey(ap.items(0).text))
        ap.header = des_Gruppo(ap.items(0).text)
        ap.items(0).font = New Font(pfc.Families(0), 10, FontStyle.Regular)
        Return ap
    End Function

    ''' <summary>
    ''' Groups are ordered ascending by OlvordGroup, independent of the list's own PrimarySortOrder,
    ''' which CaricaTPPropertyGrid leaves at None.
    ''' </summary>
    Private Sub ObjectListView1_BeforeCreatingGroups(ByVal sender As System.Object, ByVal e As BrightIdeasSoftware.CreateGroupsEventArgs) Handles olvProfiliSetting.BeforeCreatingGroups
        e.Parameters.PrimarySort = OlvordGroup
        e.Parameters.PrimarySortOrder = SortOrder.Ascending
    End Sub

    ''' <summary>
    ''' Combo items are DictionaryEntry values whose Key holds the description, so the combo's Text
    ''' is the description rather than the code. That text is both returned as NewValue and written
    ''' to the row directly with PutValue. Other editors keep ObjectListView's default handling.
    ''' </summary>
    Private Sub ObjectListView1_CellEditFinishing(ByVal sender As System.Object, ByVal e As BrightIdeasSoftware.CellEditEventArgs) Handles olvProfiliSetting.CellEditFinishing
        If TypeOf e.Control Is ComboBox Then
            e.NewValue = CType(e.Control, ComboBox).Text
            e.Column.PutValue(e.RowObject, CType(e.Control, ComboBox).Text)
        End If
    End Sub

    ''' <summary>
    ''' Only the Valore column gets a custom editor, chosen by the row's tipo. A row whose tipo
    ''' matches no branch, or a numeric row whose value is not numeric, keeps ObjectListView's
    ''' default editor.
    ''' </summary>
    Private Sub ObjectListView1_CellEditStarting(ByVal sender As System.Object, ByVal e As BrightIdeasSoftware.CellEditEventArgs) Handles olvProfiliSetting.CellEditStarting
        Dim tb1 = e.RowObject
        Dim mytmpComboxBox As New ComboBox
        Dim mytmpTextBox As New TextBox
        Dim mytmpLabel As New Label
        Dim mytmpNumericUpDown As New NumericUpDown
        Dim maxval As Long = 0
        Dim minval As Long = 0
        ' Starting any edit shows btSalva, even if the cell ends up unchanged.
        btSalva.Visible = True

        Select Case e.Column.AspectName
            Case "Valore"
                If tb1.tipo = TipoVal._combo Then ' lista di valori
                    mytmpComboxBox.SetBounds(e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 10, e.CellBounds.Height)
                    mytmpComboxBox.Font = New Font(pfc.Families(0), mytmpComboxBox.Font.Size)
                    mytmpComboxBox.DropDownStyle = ComboBoxStyle.DropDownList
                    mytmpComboxBox.FlatStyle = FlatStyle.Popup
                    mytmpComboxBox.Items.Clear()
                    ' Each item is a DictionaryEntry(descrizione, key), so DisplayMember "key"
                    ' shows the description and ValueMember "value" refers to the code.
                    mytmpComboxBox.DisplayMember = "key"
                    mytmpComboxBox.ValueMember = "value"
                    For Each riga In tb1.valoririf
                        mytmpComboxBox.Items.Add(New DictionaryEntry(riga.descrizione, riga.key))
                    Next
                    ' Index 0 is selected first, then setting Text picks the item whose text
                    ' equals the current value. Both happen before the handler below is attached,
                    ' so neither triggers MytmpComboxBox_SelectedIndexChanged.
                    mytmpComboxBox.SelectedIndex = 0
                    mytmpComboxBox.Text = e.Value
                    ' The row's ordinal becomes the control name, so the change handler can tell
                    ' the Settings combo apart from the Lingua one.
                    mytmpComboxBox.Name = tb1.ordgroup

                    AddHandler mytmpComboxBox.SelectedIndexChanged, AddressOf MytmpComboxBox_SelectedIndexChanged
                    e.Control = mytmpComboxBox
                End If
                ' Unsigned types get a range from -1 up to the type's maximum; for example,
                ' _uint16 gives -1 to 65535. A stored negative value is shown as -1.
                If ((tb1.tipo = TipoVal._ubyte) Or (tb1.tipo = TipoVal._uint16) Or (tb1.tipo = TipoVal._uint32)) AndAlso IsNumeric(e.Value) Then
                    mytmpNumericUpDown.SetBounds(e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 10, e.CellBounds.Height)
                    If tb1.tipo = TipoVal._ubyte Then
                        maxval = 255
                    End If
                    If tb1.tipo = TipoVal._uint16 Then
                        maxval = 65535
                    End If
                    If tb1.tipo = TipoVal._uint32 Then
                        maxval = 4294967295
                    End If
                    mytmpNumericUpDown.Font = New Font(pfc.Families(0), mytmpNumericUpDown.Font.Size)
                    mytmpNumericUpDown.Minimum = -1
                    mytmpNumericUpDown.Maximum = maxval
                    If e.Value < 0 Then
                        mytmpNumericUpDown.Text = -1
                    Else
                        mytmpNumericUpDown.Text = e.Value
                    End If
                    e.Control = mytmpNumericUpDown
                End If
                ' Signed types use their full range; _byte, used by the FTPpassivo,
                ' numerapreferiti and Proxy rows, allows -128 to 127. The type tests of the two
                ' numeric blocks exclude each other, so the shared NumericUpDown is configured at
                ' most once.
                If ((tb1.tipo = TipoVal._byte) Or (tb1.tipo = TipoVal._int16) Or (tb1.tipo = TipoVal._int32)) AndAlso IsNumeric(e.Value) Then
                    mytmpNumericUpDown.SetBounds(e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 10, e.CellBounds.Height)
                    If tb1.tipo = TipoVal._byte Then
                        maxval = 127
                        minval = -128
                    End If
                    If tb1.tipo = TipoVal._int16 Then
                        maxval = 32767
                        minval = -32768
                    End If
                    If tb1.tipo = TipoVal._int32 Then
                        maxval = 2147483647
                        minval = -2147483648
                    End If
                    mytmpNumericUpDown.Font = New Font(pfc.Families(0), mytmpNumericUpDown.Font.Size)
                    mytmpNumericUpDown.Minimum = minval
                    mytmpNumericUpDown.Maximum = maxval
                    mytmpNumericUpDown.Text = e.Value
                    e.Control = mytmpNumericUpDown
                End If
                ' Opens frmInputPidAudioMultiBox modally before the editor appears; the editor
                ' handed back is a plain label.
                If tb1.tipo = TipoVal._multi_int16 Then
                    mytmpLabel.SetBounds(e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 10, e.CellBounds.Height)
                    mytmpLabel.Font = New Font(pfc.Families(0), mytmpLabel.Font.Size)
                    Dim form As New frmInputPidAudioMultiBox
                    form.ShowDialog()
                    e.Control = mytmpLabel
                End If

                ' A dialog opens only for the impostDecoder row, and only when the Settings row's
                ' displayed value equals the Spark or Spark2 description. Any other multi-string
                ' row just gets a label.
                If tb1.tipo = TipoVal._multi_string Then
                    mytmpLabel.SetBounds(e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 10, e.CellBounds.Height)
                    mytmpLabel.Font = New Font(pfc.Families(0), mytmpLabel.Font.Size)

                    ' wtb_TipoSistema is indexed by SettingType here, so its position order must
                    ' match that enum. The check reads the grid text, so a system type chosen in
                    ' this session counts before it is saved.
                    If tb1.ordgroup = ipg.impostDecoder And olvProfiliSetting.Items(ipg.Settings).SubItems(2).Text = wtb_TipoSistema(SettingType.Spark).Descrizione Then

                        mytmpLabel.Text = e.Value
                        mytmpLabel.Name = tb1.ordgroup
                        Dim formcpr As New frmCaricaPref
                        formcpr.wsettingType = SettingType.Spark
                        formcpr.ShowDialog()
                        ' An empty buffer_setting keeps the previous value in the label.
                        mytmpLabel.Text = If(formcpr.buffer_setting = "", mytmpLabel.Text, formcpr.buffer_setting)
                        formcpr.Dispose()
                    End If
                    If tb1.ordgroup = ipg.impostDecoder And olvProfiliSetting.Items(ipg.Settings).SubItems(2).Text = wtb_TipoSistema(SettingType.Spark2).Descrizione Then
                        mytmpLabel.Text = e.Value
                        mytmpLabel.Name = tb1.ordgroup
                        Dim formcpr As New frmCaricaPref
                        formcpr.wsettingType = SettingType.Spark2
                        formcpr.ShowDialog()
                        mytmpLabel.Text = If(formcpr.buffer_setting = "", mytmpLabel.Text, formcpr.buffer_setting)
                        formcpr.Dispose()
                    End If
                    e.Control = mytmpLabel
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Reacts only to the Settings combo, whose Name holds its ordinal as text ("12"), compared
    ''' here with ipg.Settings. It blanks both directories and the impostDecoder cell, then fills
    ''' presets for the chosen system. Each preset is written to both the visible cell and tb_buff,
    ''' so the text btSalva_Click reads matches the row.
    ''' </summary>
    Private Sub MytmpComboxBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender.name = ipg.Settings Then
            olvProfiliSetting.Items(ipg.Directory1).SubItems(2).Text = ""
            olvProfiliSetting.Items(ipg.Directory2).SubItems(2).Text = ""
            olvProfiliSetting.Items(ipg.impostDecoder).SubItems(2).Text = ""

            tb_buff(ipg.Directory1).Valore = ""
            tb_buff(ipg.Directory2).Valore = ""

            ' selectedindex is compared with SettingType values, so the combo's item order, taken
            ' from wtb_TipoSistema, must follow that enum. Enigma2_V4, for example, presets
            ' /etc/tuxbox/ and /etc/enigma2/; a type with no branch here keeps the blanks.
            If sender.selectedindex = SettingType.Enigma2_V4 Then
                olvProfiliSetting.Items(ipg.Directory1).SubItems(2).Text = "/etc/tuxbox/"
                olvProfiliSetting.Items(ipg.Directory2).SubItems(2).Text = "/etc/enigma2/"
                olvProfiliSetting.Items(ipg.impostDecoder).SubItems(2).Text = ""


                tb_buff(ipg.Directory1).Valore = "/etc/tuxbox/"
                tb_buff(ipg.Directory2).Valore = "/etc/enigma2/"


            End If
            If sender.selectedindex = SettingType.NeutrinoAPI4 Then
                olvProfiliSetting.Items(ipg.Directory1).SubItems(2).Text = "/var/tuxbox/config/"
                olvProfiliSetting.Items(ipg.Directory2).SubItems(2).Text = "/var/tuxbox/config/zapit/"
                olvProfiliSetting.Items(ipg.impostDecoder).SubItems(2).Text = ""


                tb_buff(ipg.Directory1).Valore = "/var/tuxbox/config/"
                tb_buff(ipg.Directory2).Valore = "/var/tuxbox/config/zapit/"


            End If

            If sender.selectedindex = SettingType.AzBox Then
                olvProfiliSetting.Items(ipg.Directory1).SubItems(2).Text = "/DISK2/"
                olvProfiliSetting.Items(ipg.Directory2).SubItems(2).Text = ""
                olvProfiliSetting.Items(ipg.impostDecoder).SubItems(2).Text = ""


                tb_buff(ipg.Directory1).Valore = "/DISK2/"
                tb_buff(ipg.Directory2).Valore = ""

            End If

            ' Spark clears both directories and puts a placeholder in impostDecoder. The value
            ' itself is chosen in frmCaricaPref when that cell is edited.
            If sender.selectedindex = SettingType.Spark Then
                olvProfiliSetting.Items(ipg.Directory1).SubItems(2).Text = ""
                olvProfiliSetting.Items(ipg.Directory2).SubItems(2).Text = ""
                olvProfiliSetting.Items(ipg.impostDecoder).SubItems(2).Text = "---"


                tb_buff(ipg.Directory1).Valore = ""
                tb_buff(ipg.Directory2).Valore = ""
                tb_buff(ipg.impostDecoder).Valore = "-----"

            End If

            olvProfiliSetting.RefreshObject(tb_Profili)
        End If
    End Sub

    ''' <summary>
    ''' Loads the root values into riga_chiave and rebuilds tb_Profili from scratch, one entry per
    ''' subkey named after it, with idProfilo set to its position in GetSubKeyNames. Registry value
    ''' names are case-insensitive, so "Lingua" and "lingua" read the same value. Values converted
    ''' with ToString must exist, since GetValue returns Nothing for a missing name; the other
    ''' values are assigned as returned.
    ''' </summary>
    Sub LeggiRegistro()
        tb_Profili.Clear()
        s_Lingua = regKey.GetValue("Lingua")
        riga_chiave.filepath = regKey.GetValue("filepath")
        riga_chiave.Lingua = regKey.GetValue("lingua")
        riga_chiave.numerapreferiti = regKey.GetValue("numerapreferiti")
        riga_chiave.profDefault = regKey.GetValue("Default")
        riga_chiave.Info = regKey.GetValue("info")
        riga_chiave.Proxy = regKey.GetValue("Proxy")
        riga_chiave.urlProxy = regKey.GetValue("urlProxy").ToString
        riga_chiave.portProxy = regKey.GetValue("portProxy").ToString
        riga_chiave.userProxy = regKey.GetValue("userProxy").ToString
        riga_chiave.passwordProxy = regKey.GetValue("passwordProxy").ToString

        Dim j As Integer = 0
        For Each key As String In regKey.GetSubKeyNames()
            Dim regSottoKey As RegistryKey = regKey.OpenSubKey(key)
            Dim rsotto As New SottochiaveProfili
            rsotto.Profilo = key
            rsotto.idProfilo = j
            rsotto.user = regSottoKey.GetValue("User").ToString
            rsotto.password = regSottoKey.GetValue("Password").ToString
            rsotto.indirizzo = regSottoKey.GetValue("Indirizzo").ToString
            rsotto.portaFTP = regSottoKey.GetValue("PortaFTP")
            rsotto.portaTelnet = regSottoKey.GetValue("PortaTelnet")
            rsotto.ftpPassivo = regSottoKey.GetValue("FTPPassivo")
            rsotto.portaStreaming = regSottoKey.GetValue("portaStreaming")
            rsotto.portaHTTP = regSottoKey.GetValue("portaHTTP")
            rsotto.dir1 = regSottoKey.GetValue("Dir1").ToString
            rsotto.dir2 = regSottoKey.GetValue("Dir2").ToString
            rsotto.settings = regSottoKey.GetValue("Settings")
            rsotto.codSetting = regSottoKey.GetValue("CodSettings")
            rsotto.impostDecoder = regSottoKey.GetValue("impostDecoder")
            regSottoKey.Close()
            tb_Profili.Add(rsotto)
            j = j + 1
        Next
    End Sub

    ''' <summary>
    ''' Writes riga_chiave and every profile in tb_Profili by deleting eSettings+ with all its
    ''' subkeys and recreating it. As a result, profiles removed or renamed in memory leave no old
    ''' subkey behind.
    ''' </summary>
    Sub ScriviRegistro()

        '
        ' se esiste una chiave ,la elimino completamente per ricrearla con i nuovi dati
        '
        If Not regKey Is Nothing Then
            ' With throwOnMissingSubKey True, DeleteSubKeyTree fails if the key is absent, so the
            ' call runs only when regKey was opened.
            Registry.CurrentUser.DeleteSubKeyTree("eSettings+", True)
        End If

        Dim regkey2 As RegistryKey = Registry.CurrentUser.CreateSubKey("eSettings+")

        ' With no default profile, or one no longer in tb_Profili, the first profile becomes the
        ' default. tb_Profili must then hold at least one profile.
        If riga_chiave.profDefault = "" OrElse Not tb_Profili.Exists(Function(f) String.Equals(f.Profilo, riga_chiave.profDefault, StringComparison.OrdinalIgnoreCase)) Then
            riga_chiave.profDefault = tb_Profili(0).Profilo
        End If

        regkey2.SetValue("Default", riga_chiave.profDefault)
        regkey2.SetValue("Lingua", riga_chiave.Lingua)
        regkey2.SetValue("numerapreferiti", riga_chiave.numerapreferiti)
        regkey2.SetValue("filepath", riga_chiave.filepath)
        regkey2.SetValue("Info", riga_chiave.Info)
        regkey2.SetValue("Proxy", riga_chiave.Proxy)
        regkey2.SetValue("urlProxy", riga_chiave.urlProxy)
        regkey2.SetValue("portProxy", riga_chiave.portProxy)
        regkey2.SetValue("userProxy", riga_chiave.userProxy)
        regkey2.SetValue("passwordProxy", riga_chiave.passwordProxy)

        ' Directories are normalized in place to start with "/": "etc/enigma2/" becomes
        ' "/etc/enigma2/". An empty dir becomes "/", because Mid of an empty string is empty.
        For Each rsotto As SottochiaveProfili In tb_Profili
            If Mid(rsotto.dir1, 1, 1) <> "/" Then
                rsotto.dir1 = "/" & rsotto.dir1
            End If
            If Mid(rsotto.dir2, 1, 1) <> "/" Then
                rsotto.dir2 = "/" & rsotto.dir2
            End If
            ' Subkeys are named by profile, so two profiles with the same name share one subkey,
            ' and the later one's values overwrite the earlier one's.
            Dim regSottoKey As RegistryKey = regkey2.CreateSubKey(rsotto.Profilo)
            regSottoKey.SetValue("User", rsotto.user)
            regSottoKey.SetValue("Password", rsotto.password)
            regSottoKey.SetValue("Indirizzo", rsotto.indirizzo)
            regSottoKey.SetValue("FTPPassivo", rsotto.ftpPassivo)
            regSottoKey.SetValue("PortaFTP", rsotto.portaFTP)
            regSottoKey.SetValue("PortaTelnet", rsotto.portaTelnet)
            regSottoKey.SetValue("portaStreaming", rsotto.portaStreaming)
            regSottoKey.SetValue("portaHTTP", rsotto.portaHTTP)
            regSottoKey.SetValue("Dir1", rsotto.dir1)
            regSottoKey.SetValue("Dir2", rsotto.dir2)
            regSottoKey.SetValue("impostDecoder", rsotto.impostDecoder)
            regSottoKey.SetValue("Settings", rsotto.settings)
            regSottoKey.SetValue("CodSettings", rsotto.codSetting)
            regSottoKey.Close()
        Next
    End Sub

    ''' <summary>
    ''' Fills every label, tooltip note and group header from CercaTraduzione, using the field name
    ''' as lookup key. With an empty s_Lingua they all keep their previous values, which are empty
    ''' strings on a new form.
    ''' </summary>
    Sub ImpostaLingua()

        If s_Lingua <> "" Then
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

            ' Only indexes 1 to 3 are filled, matching the group numbers given to the rows.
            des_Gruppo(1) = CercaTraduzione("profilo", s_Lingua)
            des_Gruppo(2) = CercaTraduzione("varie", s_Lingua)
            des_Gruppo(3) = CercaTraduzione("proxy", s_Lingua)
        End If
    End Sub

    ''' <summary>
    ''' InitializeComponent must run first because olvProfiliSetting, passed to ImpostaFont, is
    ''' created there. ImpostaLingua runs here, before Form1_Load calls LeggiRegistro, so the labels
    ''' use the s_Lingua value current at construction, not the one read during Load.
    ''' </summary>
    Sub New()
        MyBase.New()
        InitializeComponent()
        ImpostaLingua()
        ImpostaFont(Me)
        ImpostaFont(CType(olvProfiliSetting, ObjectListView))
    End Sub

    ''' <summary>
    ''' Switches the selected profile to edit mode. Showing btCancella also marks the edit state
    ''' that btSalva_Click checks to update rather than insert.
    ''' </summary>
    Private Sub btEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEdit.Click
        btEdit.Visible = False
        btSalva.Visible = True
        btCancella.Visible = True
        Me.flag_enable = True
        CaricaTPPropertyGrid(riga_chiave, tb_Profili.Find(Function(f) f.Profilo = lbProfili.SelectedItem.ToString), Me.flag_enable)
    End Sub

    ''' <summary>
    ''' Removes every entry with the selected name from tb_Profili and drops it from the list. The
    ''' registry changes only when ScriviRegistro runs.
    ''' </summary>
    Private Sub btCancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancella.Click
        tb_Profili.RemoveAll(Function(f) f.Profilo = lbProfili.SelectedItem.ToString)
        ' The handler is detached while the selected item is removed, because removal moves the
        ' selection. Once the handler is back, the SetSelected below reloads the grid.
        RemoveHandler lbProfili.SelectedIndexChanged, AddressOf lbProfili_SelectedIndexChanged
        lbProfili.Items.RemoveAt(lbProfili.SelectedIndex)
        AddHandler lbProfili.SelectedIndexChanged, AddressOf lbProfili_SelectedIndexChanged
        If lbProfili.Items.Count > 1 Then
            Me.lbProfili.SetSelected(1, True) 'seleziono il profilo di default
        Else
            Me.lbProfili.SetSelected(0, True)
            btEdit.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' A hidden btCancella means the grid holds a new profile; a visible one means btEdit_Click
    ''' opened an existing profile for editing. Values are read as text from column 2 of the grid
    ''' rows at their ipg positions.
    ''' </summary>
    Private Sub btSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalva.Click

        If btCancella.Visible = False Then

            ' When exactly one stored profile already has the typed name, shows msg045 with XXX
            ' replaced by that name, and nothing is saved.
            If tb_Profili.Where(Function(tb1) tb1.Profilo = olvProfiliSetting.Items(ipg.Profilo).SubItems(2).Text).Count = 1 Then
                Dim form As New frmMessageBox("Display", messageIcon.Errore, Replace(msg045, "XXX", olvProfiliSetting.Items(ipg.Profilo).SubItems(2).Text))
                form.ShowDialog()
                Me.Refresh()
                Exit Sub
            Else
                Dim objrow As New SottochiaveProfili
                objrow.Profilo = olvProfiliSetting.Items(ipg.Profilo).SubItems(2).Text
                objrow.user = olvProfiliSetting.Items(ipg.User).SubItems(2).Text
                objrow.password = olvProfiliSetting.Items(ipg.Password).SubItems(2).Text
                objrow.indirizzo = olvProfiliSetting.Items(ipg.Indirizzo).SubItems(2).Text
                ' Ports go through CType to UInt16: "21" becomes 21, while text that is not a
                ' number from 0 to 65535 throws.
                objrow.portaTelnet = CType(olvProfiliSetting.Items(ipg.PortaTelnet).SubItems(2).Text, UInt16)
                objrow.portaFTP = CType(olvProfiliSetting.Items(ipg.PortaFTP).SubItems(2).Text, UInt16)
                objrow.ftpPassivo = olvProfiliSetting.Items(ipg.FTPpassivo).SubItems(2).Text
                objrow.portaStreaming = CType(olvProfiliSetting.Items(ipg.PortaStreaming).SubItems(2).Text, UInt16)
                objrow.portaHTTP = CType(olvProfiliSetting.Items(ipg.PortaHTTP).SubItems(2).Text, UInt16)
                objrow.dir1 = olvProfiliSetting.Items(ipg.Directory1).SubItems(2).Text
                objrow.dir2 = olvProfiliSetting.Items(ipg.Directory2).SubItems(2).Text
                objrow.impostDecoder = olvProfiliSetting.Items(ipg.impostDecoder).SubItems(2).Text
                ' Both settings and codSetting receive the key of the wtb_TipoSistema entry whose
                ' Descrizione equals the shown text.
                objrow.settings = wtb_TipoSistema.First(Function(f) f.Descrizione = olvProfiliSetting.Items(ipg.Settings).SubItems(2).Text).key
                objrow.codSetting = wtb_TipoSistema.First(Function(f) f.Descrizione = olvProfiliSetting.Items(ipg.Settings).SubItems(2).Text).key
                tb_Profili.Add(objrow)
                ' The new name is appended to lbProfili after the profiles read at load.
                lbProfili.Items.Add(olvProfiliSetting.Items(ipg.Profilo).SubItems(2).Text)
            End If
        Else
            'qui aggiorno il record
            Dim r_sottochiave As SottochiaveProfili = tb_Profili.Find(Function(f) f.Profilo = lbProfili.SelectedItem.ToString)
            ' If the edited profile is the default (compared ignoring case), the default follows
            ' the rename, so ScriviRegistro's check does not fall back to the first profile.
            If String.Equals(riga_chiave.profDefault, r_sottochiave.Profilo, StringComparison.OrdinalIgnoreCase) Then riga_chiave.profDefault = olvProfiliSetting.Items(ipg.Profilo).SubItems(2).Text
            r_sottochiave.Profilo = olvProfiliSetting.Items(ipg.Profilo).SubItems(2).Text
            r_sottochiave.user = olvProfiliSetting.Items(ipg.User).SubItems(2).Text
            r_sottochiave.password = olvProfiliSetting.Items(ipg.Password).SubItems(2).Text
            r_sottochiave.indirizzo = olvProfiliSetting.Items(ipg.Indirizzo).SubItems(2).Text
            r_sottochiave.portaTelnet = olvProfiliSetting.Items(ipg.PortaTelnet).SubItems(2).Text
            r_sottochiave.portaFTP = olvProfiliSetting.Items(ipg.PortaFTP).SubItems(2).Text
            r_sottochiave.ftpPassivo = olvProfiliSetting.Items(ipg.FTPpassivo).SubItems(2).Text
            r_sottochiave.portaStreaming = olvProfiliSetting.Items(ipg.PortaStreaming).SubItems(2).Text
            r_sottochiave.portaHTTP = olvProfiliSetting.Items(ipg.PortaHTTP).SubItems(2).Text
            r_sottochiave.dir1 = olvProfiliSetting.Items(ipg.Directory1).SubItems(2).Text
            r_sottochiave.dir2 = olvProfiliSetting.Items(ipg.Directory2).SubItems(2).Text
            r_sottochiave.impostDecoder = olvProfiliSetting.Items(ipg.impostDecoder).SubItems(2).Text
            r_sottochiave.settings = wtb_TipoSistema.First(Function(f) f.Descrizione = olvProfiliSetting.Items(ipg.Settings).SubItems(2).Text).key
            r_sottochiave.codSetting = wtb_TipoSistema.First(Function(f) f.Descrizione = olvProfiliSetting.Items(ipg.Settings).SubItems(2).Text).key
            ' The handler is detached while the list text is replaced, so any selection change
            ' this causes cannot rebuild the grid from riga_chiave before the edited global rows
            ' below are copied out.
            RemoveHandler lbProfili.SelectedIndexChanged, AddressOf lbProfili_SelectedIndexChanged
            lbProfili.Items(lbProfili.SelectedIndex) = r_sottochiave.Profilo
            AddHandler lbProfili.SelectedIndexChanged, AddressOf lbProfili_SelectedIndexChanged
        End If

        ' The global rows are copied in both cases, so saving a profile also saves Lingua,
        ' numerapreferiti and proxy edits made in the same grid.
        riga_chiave.Lingua = olvProfiliSetting.Items(ipg.Lingua).SubItems(2).Text
        riga_chiave.numerapreferiti = olvProfiliSetting.Items(ipg.numerapreferiti).SubItems(2).Text
        riga_chiave.Proxy = olvProfiliSetting.Items(ipg.Proxy).SubItems(2).Text
        riga_chiave.urlProxy = olvProfiliSetting.Items(ipg.urlProxy).SubItems(2).Text
        riga_chiave.portProxy = olvProfiliSetting.Items(ipg.portProxy).SubItems(2).Text
        riga_chiave.userProxy = olvProfiliSetting.Items(ipg.userProxy).SubItems(2).Text
        riga_chiave.passwordProxy = olvProfiliSetting.Items(ipg.passwordProxy).SubItems(2).Text

        ' Reselecting index 1 returns to view mode through lbProfili_SelectedIndexChanged when the
        ' selection changes. With no profiles left, index 0 reopens new-profile mode.
        If lbProfili.Items.Count > 1 Then
            Me.lbProfili.SetSelected(1, True) 'seleziono il profilo di default 
        Else
            Me.lbProfili.SetSelected(0, True)
            btEdit.Visible = False
        End If
    End Sub
    Private Sub lblInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblInfo.Click

    End Sub

    Private Sub olvProfiliSetting_FormatRow(ByVal sender As System.Object, ByVal e As BrightIdeasSoftware.FormatRowEventArgs) Handles olvProfiliSetting.FormatRow

    End Sub
End Class
