''' <summary>
''' Shows one channel record, rigaCanale, as an editable grid of field/value rows grouped under four
''' translated headings, and writes the edits back into the matching channel list entries. The
''' constructor loads translated labels and notes, so they exist before the Load handler builds
''' tb_buff, one Buff per field, and binds it to olvListaField. CellEditStarting picks an editor
''' control from each row's tipo. The combo and checkbox handlers push dependent values into other
''' rows, and CellEditFinishing sets flag_modificato. btSalva_Click reads every value back by grid
''' item position, so the handlers and the save depend on the grid showing rows in exactly the order
''' of tb_buff. Closing with btChiudi offers to save when something changed; bt_close just disposes.
''' </summary>
Public Class frmModificaCanale
#Region "modificato variabili "
    ''' <summary>
    ''' Array index N lines up with grid item N because the order numbers 1..42 follow array order
    ''' and rows are sorted by them. For example, tb_buff(21) and Items(21) are both the HD row,
    ''' whose order number is 22.
    ''' </summary>
    Private tb_buff() As Buff ' tabella usata per mostrare il canale 

    ''' <summary>
    ''' Five slots with index 0 unused, so a row's group number 1..4 indexes its heading directly.
    ''' </summary>
    Private des_Gruppo(4) As String 'descrizione gruppi

    ''' <summary>
    ''' Must be set by the caller before the form loads: Load reads it for every row value, and
    ''' btSalva_Click matches on its id.
    ''' </summary>
    Public rigaCanale As ListaCanali

    ''' <summary>
    ''' Set when an edit ends with a different value, cleared by btSalva_Click, and checked by
    ''' btChiudi_Click to decide whether to ask about saving.
    ''' </summary>
    Private flag_modificato As Boolean = False
    ''' <summary>
    ''' The des_ fields hold translated row labels, filled by ImpostaLingua and passed as each
    ''' Buff's label.
    ''' </summary>
    Private des_typeCanale As String
    Private des_NameSpaces As String
    Private des_NomeCanale As String
    Private des_Provider As String
    Private des_Genere As String
    Private des_TID As String
    Private des_NID As String
    Private des_SID As String
    Private des_VPID As String
    Private des_PCRPID As String
    Private des_AC3PID As String
    Private des_PMTPID As String
    Private des_VType As String
    Private des_AudioChannel As String
    Private des_AC3Delay As String
    Private des_PCMDelay As String
    Private des_SubtitlePD As String
    Private des_TeletextPID As String
    Private des_Audio_pid As String
    Private des_Audio_type As String
    Private des_Audio_Lang As String
    Private des_SFlags As String
    Private des_ServiceNumber As String
    Private des_Servicetype As String
    Private des_bNoSDT As String
    Private des_bNoPMT As String
    Private des_HD As String
    Private des_criptato As String
    Private des_u4k As String
    Private des_blocked As String
    Private des_lock As String
    Private des_newServ As String
    Private des_radio As String
    Private des_skip As String
    Private des_tunerA As String
    Private des_tunerB As String
    Private des_TV As String
    Private des_URL As String
    Private des_decodifica As String
    Private des_input_stream_id As String
    Private des_pls_code As String
    Private des_pls_mode As String

    ''' <summary>
    ''' The tip_ fields hold translated texts passed to each Buff next to its label, loaded from
    ''' keys that mirror the des_ keys.
    ''' </summary>
    Private tip_typeCanale As String
    Private tip_NameSpaces As String
    Private tip_NomeCanale As String
    Private tip_Provider As String
    Private tip_Genere As String
    Private tip_TID As String
    Private tip_NID As String
    Private tip_SID As String
    Private tip_VPID As String
    Private tip_PCRPID As String
    Private tip_AC3PID As String
    Private tip_PMTPID As String
    Private tip_VType As String
    Private tip_AudioChannel As String
    Private tip_AC3Delay As String
    Private tip_PCMDelay As String
    Private tip_SubtitlePD As String
    Private tip_TeletextPID As String
    Private tip_Audio_pid As String
    Private tip_Audio_type As String
    Private tip_Audio_Lang As String
    Private tip_SFlags As String
    Private tip_ServiceNumber As String
    Private tip_Servicetype As String
    Private tip_bNoSDT As String
    Private tip_bNoPMT As String
    Private tip_HD As String
    Private tip_criptato As String
    Private tip_u4k As String
    Private tip_blocked As String
    Private tip_lock As String
    Private tip_newServ As String
    Private tip_radio As String
    Private tip_skip As String
    Private tip_tunerA As String
    Private tip_tunerB As String
    Private tip_TV As String
    Private tip_URL As String
    Private tip_decodifica As String
    Private tip_input_stream_id As String
    Private tip_pls_code As String
    Private tip_pls_mode As String

    ''' <summary>
    ''' Drag state for moving the form by its title label: set on left press, read on move, cleared
    ''' on release.
    ''' </summary>
    Public MoveForm As Boolean
    Public MoveForm_MousePosition As Point

#End Region

    Public Sub New()
        InitializeComponent()
        ' Runs here rather than in Load because Load builds rows from the des_ and tip_ strings,
        ' which must already hold translations.
        ImpostaLingua()
        ImpostaFont(Me)
    End Sub

    Private Sub frmModificaCanale_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Builds one row per field. The arguments are: group 1..4, label, current value, type
        ' code, optional lookup table, note, enabled flag and order number. The channel type row
        ' stores the description, not the key, by looking it up in wtb_TipoCanale; First throws if
        ' no entry has that key. Order numbers run 1..42 in array order, which later code relies
        ' on.
        tb_buff = New Buff() {
                              New Buff(1, des_typeCanale, wtb_TipoCanale.First(Function(f) f.key = rigaCanale.typeCanale).Descrizione, 1, wtb_TipoCanale, tip_typeCanale, True, 1),
                              New Buff(1, des_NomeCanale, rigaCanale.NomeCanale, 0, Nothing, tip_NomeCanale, True, 2),
                              New Buff(1, des_Provider, rigaCanale.Provider, 0, Nothing, tip_Provider, True, 3),
                              New Buff(1, des_Genere, rigaCanale.Genere, 0, Nothing, tip_Genere, True, 4),
                              New Buff(1, des_NameSpaces, rigaCanale.NameSpaces, 0, Nothing, tip_NameSpaces, True, 5),
                              New Buff(2, des_TID, rigaCanale.TID, 5, Nothing, tip_TID, False, 6),
                              New Buff(2, des_NID, rigaCanale.NID, 5, Nothing, tip_NID, False, 7),
                              New Buff(2, des_SID, rigaCanale.SID, 5, Nothing, tip_SID, True, 8),
                              New Buff(2, des_VPID, rigaCanale.VPID, 5, Nothing, tip_VPID, True, 9),
                              New Buff(2, des_PCRPID, rigaCanale.PCRPID, 5, Nothing, tip_PCRPID, True, 10),
                              New Buff(2, des_AC3PID, rigaCanale.AC3PID, 5, Nothing, tip_AC3PID, True, 11),
                              New Buff(2, des_PMTPID, rigaCanale.PMTPID, 5, Nothing, tip_PMTPID, True, 12),
                              New Buff(2, des_VType, rigaCanale.VType, 1, wtb_TypeVideo, tip_VType, True, 13),
                              New Buff(2, des_AudioChannel, rigaCanale.AudioChannel, 5, Nothing, tip_AudioChannel, True, 14),
                              New Buff(2, des_AC3Delay, rigaCanale.AC3Delay, 5, Nothing, tip_AC3Delay, True, 15),
                              New Buff(2, des_PCMDelay, rigaCanale.PCMDelay, 5, Nothing, tip_PCMDelay, True, 16),
                              New Buff(2, des_SubtitlePD, rigaCanale.SubtitlePD, 5, Nothing, tip_SubtitlePD, True, 17),
                              New Buff(2, des_TeletextPID, rigaCanale.TeletextPID, 5, Nothing, tip_TeletextPID, True, 18),
                              New Buff(2, des_Audio_pid, rigaCanale.Audio_pid, 10, Nothing, tip_Audio_pid, True, 19),
                              New Buff(2, des_Audio_type, rigaCanale.Audio_type, 10, Nothing, tip_Audio_type, True, 20),
                              New Buff(2, des_Audio_Lang, rigaCanale.Audio_Lang, 10, Nothing, tip_Audio_Lang, True, 21),
                              New Buff(3, des_HD, rigaCanale.HD, 3, Nothing, tip_HD, True, 22),
                              New Buff(3, des_criptato, rigaCanale.criptato, 3, Nothing, tip_criptato, True, 23),
                              New Buff(3, des_blocked, rigaCanale.blocked, 3, Nothing, tip_blocked, True, 24),
                              New Buff(3, des_lock, rigaCanale.lock, 3, Nothing, tip_lock, True, 25),
                              New Buff(3, des_skip, rigaCanale.skip, 3, Nothing, tip_skip, True, 26),
                              New Buff(3, des_tunerA, rigaCanale.tunerA, 3, Nothing, tip_tunerA, True, 27),
                              New Buff(3, des_tunerB, rigaCanale.tunerB, 3, Nothing, tip_tunerB, True, 28),
                              New Buff(3, des_TV, rigaCanale.TV, 3, Nothing, tip_TV, True, 29),
                              New Buff(3, des_radio, rigaCanale.radio, 3, Nothing, tip_radio, True, 30),
                              New Buff(3, des_u4k, rigaCanale.u4K, 3, Nothing, tip_u4k, True, 31),
                              New Buff(3, des_newServ, rigaCanale.newServ, 3, Nothing, tip_newServ, True, 32),
                              New Buff(3, des_bNoSDT, rigaCanale.bNoSDT, 3, Nothing, tip_bNoSDT, True, 33),
                              New Buff(3, des_bNoPMT, rigaCanale.bNoPMT, 3, Nothing, tip_bNoPMT, True, 34),
                              New Buff(4, des_SFlags, rigaCanale.SFlags, 5, Nothing, tip_SFlags, True, 35),
                              New Buff(4, des_ServiceNumber, rigaCanale.ServiceNumber, 5, Nothing, tip_ServiceNumber, True, 36),
                              New Buff(4, des_Servicetype, rigaCanale.Servicetype, 5, Nothing, tip_Servicetype, True, 37),
                              New Buff(4, des_URL, rigaCanale.URL, 0, Nothing, tip_URL, True, 38),
                              New Buff(4, des_decodifica, rigaCanale.decodifica, 0, Nothing, tip_decodifica, True, 39),
                              New Buff(4, des_input_stream_id, rigaCanale.input_stream_id, 5, Nothing, tip_input_stream_id, True, 40),
                              New Buff(4, des_pls_code, rigaCanale.pls_code, 6, Nothing, tip_pls_code, True, 41),
                              New Buff(4, des_pls_mode, rigaCanale.pls_mode, 5, Nothing, tip_pls_mode, True, 42)}


        ' Items in a group are ordered by the PrimarySort chosen in BeforeCreatingGroups, not by
        ' the column sort turned off here.
        olvListaField.ShowGroups = True
        olvListaField.PrimarySortOrder = Windows.Forms.SortOrder.None
        olvListaField.SortGroupItemsByPrimaryColumn = False

        ' Greys out rows built with the enabled flag False. In the table above these are the TID
        ' and NID rows, which stay visible but cannot be edited.
        olvListaField.DisableObjects(tb_buff?.Where(Function(tb1) tb1.Abiltato = False))

        ' Groups always by the group-number column, whatever column the user clicks, and lets the
        ' formatter supply each group's icon and heading.
        olvListaField.AlwaysGroupByColumn = OlvGroup
        OlvGroup.GroupFormatter = AddressOf olvGroupFormatterDelegate

        ' A single click opens the editor, which is when CellEditStarting builds its custom
        ' control.
        olvListaField.CellEditActivation = BrightIdeasSoftware.ObjectListView.CellEditActivateMode.SingleClick

        ' Binds the array itself, so the row objects the grid edits are the same ones the handlers
        ' change through tb_buff.
        olvListaField.SetObjects(tb_buff)
        olvListaField.Refresh()

    End Sub

    ''' <summary>
    ''' When there are unsaved edits, shows a modal yes/no box and saves only on a positive answer,
    ''' then disposes the form either way.
    ''' </summary>
    Private Sub btChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btChiudi.Click
        If flag_modificato = True Then
            Dim msg As New frmMessageBox("input", messageIcon.info, msg016)
            msg.ShowDialog()
            ' Repaints the form after the modal dialog closes, before the save runs.
            Refresh()
            If msg.Risposta = True Then
                btSalva_Click(sender, e)
            End If
            msg.Dispose()
        End If

        Me.Cursor = Cursors.Default
        ' Leaves "OFF" in Tag, while bt_close leaves Nothing, so the two ways of closing end with
        ' different Tag values.
        Tag = "OFF"
        Me.Dispose()
    End Sub

#Region "Codice inerente OLV"

    Private Function olvGroupFormatterDelegate(ap As Object, x As BrightIdeasSoftware.GroupingParameters)

        ap.titleimage = ImageList1.Images.Keys(ImageList1.Images.IndexOfKey(ap.items(0).text))
        ap.header = des_Gruppo(ap.items(0).text)

        Return ap


    End Function

    Private Sub ObjectListView1_BeforeCreatingGroups(sender As Object, e As BrightIdeasSoftware.CreateGroupsEventArgs) Handles olvListaField.BeforeCreatingGroups
        ' Sorts items inside each group by order number, ascending, so rows appear in build order
        ' and item indices stay aligned with tb_buff.
        e.Parameters.PrimarySort = OlvordGroup
        e.Parameters.PrimarySortOrder = Windows.Forms.SortOrder.Ascending
    End Sub

    Private Sub ObjectListView1_CellEditFinishing(ByVal sender As System.Object, ByVal e As BrightIdeasSoftware.CellEditEventArgs) Handles olvListaField.CellEditFinishing
        ' Compares the old value with the control's raw new value before the combo case below
        ' replaces it.
        If e.Value <> e.NewValue Then flag_modificato = True
        ' Combo items are DictionaryEntry objects. Using the combo's displayed Text stores the
        ' description string, the same form the type row was built with and the form btSalva_Click
        ' looks up again.
        If TypeOf e.Control Is ComboBox Then
            e.NewValue = DirectCast(e.Control, ComboBox).Text
            e.Column.PutValue(e.RowObject, DirectCast(e.Control, ComboBox).Text)
        End If

    End Sub

    ''' <summary>
    ''' Builds a throwaway editor for the "Valore" column that matches the row's tipo. When no
    ''' branch sets e.Control, for example a numeric row whose value is not numeric, the grid keeps
    ''' its default editor.
    ''' </summary>
    Private Sub ObjectListView1_CellEditStarting(ByVal sender As System.Object, ByVal e As BrightIdeasSoftware.CellEditEventArgs) Handles olvListaField.CellEditStarting


        Dim cc As Object = DirectCast(e.RowObject, Object)

        Dim cmb As New ComboBox
        Dim lbl As New Label
        Dim txt As New TextBox
        Dim numc As New NumericUpDown
        Dim chb_box As New System.Windows.Forms.CheckBox

        Dim maxVal As Long = 0
        Dim minVal As Long = 0

        ' Shows the row's note below the grid and makes the save button visible as soon as any
        ' edit begins.
        lblInfo.Text = cc.nota
        btSalva.Visible = True

        Select Case e.Column.AspectName
            Case "Valore"
                If cc.tipo = TipoVal._combo Then
                    cmb.SetBounds(e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 10, e.CellBounds.Height)
                    cmb.Font = New Font(pfc.Families(0), 10)
                    cmb.DropDownStyle = ComboBoxStyle.DropDownList
                    cmb.FlatStyle = FlatStyle.Popup
                    cmb.Items.Clear()
                    ' DisplayMember "key" shows each DictionaryEntry's Key, which is the
                    ' description, so the list reads as descriptions while Value carries the real
                    ' key.
                    cmb.DisplayMember = "key"
                    cmb.ValueMember = "value"

                    For Each rr1 In cc.valoririf

                        cmb.Items.Add(New DictionaryEntry(rr1.descrizione, rr1.key))
                    Next

                    ' Selects the first entry, then sets Text to pick the entry whose description
                    ' equals the current value.
                    cmb.SelectedIndex = 0
                    cmb.Text = e.Value

                    ' The name carries the row's order number so
                    ' MytmpComboxBox_SelectedIndexChanged can tell the channel type row (1) from
                    ' others.
                    cmb.Name = cc.ordgroup

                    ' Attached only after the initial selection is set, so opening the editor does
                    ' not fire the dependent-row updates.
                    AddHandler cmb.SelectedIndexChanged, AddressOf MytmpComboxBox_SelectedIndexChanged
                    e.Control = cmb

                End If

                If cc.tipo = TipoVal._ubyte Or cc.tipo = TipoVal._uint16 Or cc.tipo = TipoVal._uint32 Then
                    If IsNumeric(e.Value) = True Then
                        numc.SetBounds(e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 10, e.CellBounds.Height)
                        ' maxVal is a Long because the 32-bit unsigned bound 4294967295 does not
                        ' fit in an Integer.
                        If cc.tipo = TipoVal._ubyte Then maxVal = 255
                        If cc.tipo = TipoVal._uint16 Then maxVal = 65535
                        If cc.tipo = TipoVal._uint32 Then maxVal = 4294967295

                        numc.Font = New Font(pfc.Families(0), 10)
                        ' Unsigned types still allow -1, and any negative stored value shows as
                        ' -1. For example, a _uint16 row gets the range -1..65535.
                        numc.Minimum = -1
                        numc.Maximum = maxVal


                        If e.Value < 0 Then
                            numc.Text = -1
                        Else
                            numc.Text = e.Value
                        End If

                        e.Control = numc
                    End If
                End If


                If cc.tipo = TipoVal._byte Or cc.tipo = TipoVal._int16 Or cc.tipo = TipoVal._int32 Then
                    If IsNumeric(e.Value) = True Then
                        numc.SetBounds(e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 10, e.CellBounds.Height)
                        ' Signed ranges take both ends from the type. For example, _int16 gives
                        ' -32768..32767; a value outside the range makes setting the control's
                        ' value fail.
                        If cc.tipo = TipoVal._byte Then maxVal = 127 : minVal = -128
                        If cc.tipo = TipoVal._int16 Then maxVal = 32767 : minVal = -32768
                        If cc.tipo = TipoVal._int32 Then maxVal = 2147483647 : minVal = -2147483648
                        numc.Font = New Font(pfc.Families(0), 10)
                        numc.Minimum = minVal
                        numc.Maximum = maxVal

                        numc.Text = e.Value

                        e.Control = numc
                    End If
                End If

                ' A single modal dialog edits the three audio lists together as soon as any one of
                ' them is clicked. Items 18, 19 and 20 are the rows with order numbers 19, 20 and
                ' 21: PIDs, types and languages.
                If cc.tipo = TipoVal._multi_int16 Then

                    lbl.SetBounds(e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 10, e.CellBounds.Height)
                    lbl.Font = New Font(pfc.Families(0), 10)

                    Dim ff As New frmInputPidAudioMultiBox


                    ff.wPidAudio = olvListaField.Items(18).SubItems(2).Text
                    ff.wtypeAudio = olvListaField.Items(19).SubItems(2).Text
                    ff.wLangAudio = olvListaField.Items(20).SubItems(2).Text

                    ff.ShowDialog()
                    ' Only the clicked row gets its result through e.NewValue; the other two rows
                    ' are updated by writing grid text directly below.
                    If e.RowObject.ordgroup = 19 Then
                        e.NewValue = ff.wPidAudio
                        lbl.Text = ff.wPidAudio

                    End If
                    If e.RowObject.ordgroup = 20 Then
                        e.NewValue = ff.wtypeAudio
                        lbl.Text = ff.wtypeAudio

                    End If

                    If e.RowObject.ordgroup = 21 Then
                        e.NewValue = ff.wLangAudio
                        lbl.Text = ff.wLangAudio
                    End If

                    olvListaField.Items(18).SubItems(2).Text = ff.wPidAudio
                    olvListaField.Items(19).SubItems(2).Text = ff.wtypeAudio
                    olvListaField.Items(20).SubItems(2).Text = ff.wLangAudio
                    ff.Dispose()


                    ' A label is used as a read-only placeholder, since the dialog has already
                    ' done the editing.
                    e.Control = lbl

                End If

                If cc.tipo = TipoVal._boolean Then
                    chb_box.SetBounds(e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 10, e.CellBounds.Height)
                    chb_box.Font = New Font(pfc.Families(0), 10)
                    chb_box.Checked = e.Value
                    ' Named with the order number so Mytmpcheckbox_CheckedChanged can recognise
                    ' the HD row (22).
                    chb_box.Name = cc.ordgroup

                    AddHandler chb_box.CheckedChanged, AddressOf Mytmpcheckbox_CheckedChanged
                    e.Control = chb_box


                End If
                If cc.tipo = TipoVal._string Then
                    txt.SetBounds(e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 10, e.CellBounds.Height)
                    txt.Font = New Font(pfc.Families(0), 10)
                    txt.Text = e.Value
                    txt.Name = cc.ordgroup

                    e.Control = txt
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Runs only for the channel type combo (name "1"). The selected index 0, 1 or 2 sets exactly
    ''' one of the rows TV (28), radio (29) or u4K (30) True, clears HD (21), and sets Servicetype
    ''' (36) to 1, 2 or 3. It writes both the grid text and tb_buff so the shown value and the bound
    ''' object agree.
    ''' </summary>
    Private Sub MytmpComboxBox_SelectedIndexChanged(sender As Object, e As EventArgs)
        'singolo frame combox
        If sender.name = 1 Then
            If sender.selectedindex = 1 Then
                olvListaField.Items(21).SubItems(2).Text = False
                olvListaField.Items(28).SubItems(2).Text = False
                olvListaField.Items(29).SubItems(2).Text = True
                olvListaField.Items(30).SubItems(2).Text = False
                olvListaField.Items(36).SubItems(2).Text = 2
                tb_buff(21).valore = False
                tb_buff(28).valore = False
                tb_buff(29).valore = True
                tb_buff(30).valore = False
                tb_buff(36).valore = 2

            End If
            If sender.selectedindex = 0 Then
                olvListaField.Items(21).SubItems(2).Text = False
                olvListaField.Items(28).SubItems(2).Text = True
                olvListaField.Items(29).SubItems(2).Text = False
                olvListaField.Items(30).SubItems(2).Text = False
                olvListaField.Items(36).SubItems(2).Text = 1
                tb_buff(21).valore = False
                tb_buff(28).valore = True
                tb_buff(29).valore = False
                tb_buff(30).valore = False
                ' Gives 1 here, because HD was set False three lines above.
                tb_buff(36).valore = If(tb_buff(21).valore = True, 25, 1)
            End If
            If sender.selectedindex = 2 Then
                olvListaField.Items(21).SubItems(2).Text = False
                olvListaField.Items(28).SubItems(2).Text = False
                olvListaField.Items(29).SubItems(2).Text = False
                olvListaField.Items(30).SubItems(2).Text = True
                olvListaField.Items(36).SubItems(2).Text = 3
                tb_buff(21).valore = False
                tb_buff(28).valore = False
                tb_buff(29).valore = False
                tb_buff(30).valore = True
                tb_buff(36).valore = 3

            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only for the HD checkbox (name "22"). Ticking it sets Servicetype to 25 and clearing it
    ''' sets 1, whatever channel type is selected.
    ''' </summary>
    Private Sub Mytmpcheckbox_CheckedChanged(sender As Object, e As EventArgs)
        If sender.name = 22 Then
            If sender.checked = True Then
                olvListaField.Items(36).SubItems(2).Text = 25
                tb_buff(36).valore = 25
            Else
                olvListaField.Items(36).SubItems(2).Text = 1
                tb_buff(36).valore = 1
            End If
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Fills group headings, row labels, row notes and form captions from translation keys for the
    ''' current s_Lingua. It must run before Load builds tb_buff, which is why the constructor calls
    ''' it.
    ''' </summary>
    Public Sub ImpostaLingua()

        des_Gruppo(1) = CercaTraduzione("canale", s_Lingua)
        des_Gruppo(2) = CercaTraduzione("pid", s_Lingua)
        des_Gruppo(3) = CercaTraduzione("flag", s_Lingua)
        des_Gruppo(4) = CercaTraduzione("altri", s_Lingua)

        des_typeCanale = CercaTraduzione("des_typeCanale", s_Lingua)
        des_NameSpaces = CercaTraduzione("des_NameSpaces", s_Lingua)
        des_NomeCanale = CercaTraduzione("des_NomeCanale", s_Lingua)
        des_Provider = CercaTraduzione("des_Provider", s_Lingua)
        des_Genere = CercaTraduzione("des_Genere", s_Lingua)
        des_TID = CercaTraduzione("des_TID", s_Lingua)
        des_NID = CercaTraduzione("des_NID", s_Lingua)
        des_SID = CercaTraduzione("des_SID", s_Lingua)
        des_VPID = CercaTraduzione("des_VPID", s_Lingua)
        des_PCRPID = CercaTraduzione("des_PCRPID", s_Lingua)
        des_AC3PID = CercaTraduzione("des_AC3PID", s_Lingua)
        des_PMTPID = CercaTraduzione("des_PMTPID", s_Lingua)
        des_VType = CercaTraduzione("des_VType", s_Lingua)
        des_AudioChannel = CercaTraduzione("des_AudioChannel", s_Lingua)
        des_AC3Delay = CercaTraduzione("des_AC3Delay", s_Lingua)
        des_PCMDelay = CercaTraduzione("des_PCMDelay", s_Lingua)
        des_SubtitlePD = CercaTraduzione("des_SubtitlePD", s_Lingua)
        des_TeletextPID = CercaTraduzione("des_TeletextPID", s_Lingua)
        des_Audio_pid = CercaTraduzione("des_Audio_pid", s_Lingua)
        des_Audio_type = CercaTraduzione("des_Audio_type", s_Lingua)
        des_Audio_Lang = CercaTraduzione("des_Audio_Lang", s_Lingua)
        des_SFlags = CercaTraduzione("des_SFlags", s_Lingua)
        des_ServiceNumber = CercaTraduzione("des_ServiceNumber", s_Lingua)
        des_Servicetype = CercaTraduzione("des_Servicetype", s_Lingua)
        des_bNoSDT = CercaTraduzione("des_bNoSDT", s_Lingua)
        des_bNoPMT = CercaTraduzione("des_bNoPMT", s_Lingua)
        des_HD = CercaTraduzione("des_HD", s_Lingua)
        des_criptato = CercaTraduzione("des_criptato", s_Lingua)
        des_u4k = CercaTraduzione("des_u4k", s_Lingua)
        des_blocked = CercaTraduzione("des_blocked", s_Lingua)
        des_lock = CercaTraduzione("des_lock", s_Lingua)
        des_newServ = CercaTraduzione("des_newServ", s_Lingua)
        des_radio = CercaTraduzione("des_radio", s_Lingua)
        des_skip = CercaTraduzione("des_skip", s_Lingua)
        des_tunerA = CercaTraduzione("des_tunerA", s_Lingua)
        des_tunerB = CercaTraduzione("des_tunerB", s_Lingua)
        des_TV = CercaTraduzione("des_TV", s_Lingua)
        des_URL = CercaTraduzione("des_url", s_Lingua)
        des_decodifica = CercaTraduzione("des_decodifica", s_Lingua)
        des_input_stream_id = CercaTraduzione("des_input_stream_id", s_Lingua)
        des_pls_code = CercaTraduzione("des_pls_code", s_Lingua)
        des_pls_mode = CercaTraduzione("des_pls_mode", s_Lingua)

        tip_typeCanale = CercaTraduzione("tip_typeCanale", s_Lingua)
        tip_NameSpaces = CercaTraduzione("tip_NameSpaces", s_Lingua)
        tip_NomeCanale = CercaTraduzione("tip_NomeCanale", s_Lingua)
        tip_Provider = CercaTraduzione("tip_Provider", s_Lingua)
        tip_Genere = CercaTraduzione("tip_Genere", s_Lingua)
        tip_TID = CercaTraduzione("tip_TID", s_Lingua)
        tip_NID = CercaTraduzione("tip_NID", s_Lingua)
        tip_SID = CercaTraduzione("tip_SID", s_Lingua)
        tip_VPID = CercaTraduzione("tip_VPID", s_Lingua)
        tip_PCRPID = CercaTraduzione("tip_PCRPID", s_Lingua)
        tip_AC3PID = CercaTraduzione("tip_AC3PID", s_Lingua)
        tip_PMTPID = CercaTraduzione("tip_PMTPID", s_Lingua)
        tip_VType = CercaTraduzione("tip_VType", s_Lingua)
        tip_AudioChannel = CercaTraduzione("tip_AudioChannel", s_Lingua)
        tip_AC3Delay = CercaTraduzione("tip_AC3Delay", s_Lingua)
        tip_PCMDelay = CercaTraduzione("tip_PCMDelay", s_Lingua)
        tip_SubtitlePD = CercaTraduzione("tip_SubtitlePD", s_Lingua)
        tip_TeletextPID = CercaTraduzione("tip_TeletextPID", s_Lingua)
        tip_Audio_pid = CercaTraduzione("tip_Audio_pid", s_Lingua)
        tip_Audio_type = CercaTraduzione("tip_Audio_type", s_Lingua)
        tip_Audio_Lang = CercaTraduzione("tip_Audio_Lang", s_Lingua)
        tip_SFlags = CercaTraduzione("tip_SFlags", s_Lingua)
        tip_ServiceNumber = CercaTraduzione("tip_ServiceNumber", s_Lingua)
        tip_Servicetype = CercaTraduzione("tip_Servicetype", s_Lingua)
        tip_bNoSDT = CercaTraduzione("tip_bNoSDT", s_Lingua)
        tip_bNoPMT = CercaTraduzione("tip_bNoPMT", s_Lingua)
        tip_HD = CercaTraduzione("tip_HD", s_Lingua)
        tip_criptato = CercaTraduzione("tip_criptato", s_Lingua)
        tip_u4k = CercaTraduzione("tip_u4k", s_Lingua)
        tip_blocked = CercaTraduzione("tip_blocked", s_Lingua)
        tip_lock = CercaTraduzione("tip_lock", s_Lingua)
        tip_newServ = CercaTraduzione("tip_newServ", s_Lingua)
        tip_radio = CercaTraduzione("tip_radio", s_Lingua)
        tip_skip = CercaTraduzione("tip_skip", s_Lingua)

        tip_tunerA = CercaTraduzione("tip_tunerA", s_Lingua)
        tip_tunerB = CercaTraduzione("tip_tunerB", s_Lingua)
        tip_TV = CercaTraduzione("tip_TV", s_Lingua)
        tip_URL = CercaTraduzione("tip_url", s_Lingua)
        tip_decodifica = CercaTraduzione("tip_decodifica", s_Lingua)
        tip_input_stream_id = CercaTraduzione("tip_input_stream_id", s_Lingua)
        tip_pls_code = CercaTraduzione("tip_pls_code", s_Lingua)
        tip_pls_mode = CercaTraduzione("tip_pls_mode", s_Lingua)

        lblTesto.Text = CercaTraduzione("modificacanale", s_Lingua)

        btChiudi.Text = CercaTraduzione("chiudi", s_Lingua)


    End Sub

    Private Sub btSalva_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSalva.Click
        ' Updates every list entry with the same id as rigaCanale; if none matches, the loop body
        ' never runs.
        Dim ccn = From tbapp1 In tb_ListaCanaliGenerali Where tbapp1.id = rigaCanale.id
        For Each riga In ccn
            ' Turns the displayed description back into its key; First throws if the grid text
            ' matches no wtb_TipoCanale description.
            riga.typeCanale = wtb_TipoCanale.First(Function(f) f.Descrizione = olvListaField.Items(0).SubItems(2).Text).key
            riga.NomeCanale = olvListaField.Items(1).SubItems(2).Text
            riga.Provider = olvListaField.Items(2).SubItems(2).Text
            riga.Genere = olvListaField.Items(3).SubItems(2).Text
            riga.NameSpaces = olvListaField.Items(4).SubItems(2).Text
            ' Each field is read from grid item text by fixed index, relying on grid order
            ' matching tb_buff order, and is converted implicitly to the field's type.
            riga.TID = olvListaField.Items(5).SubItems(2).Text
            riga.NID = olvListaField.Items(6).SubItems(2).Text
            riga.SID = olvListaField.Items(7).SubItems(2).Text
            riga.VPID = olvListaField.Items(8).SubItems(2).Text
            riga.PCRPID = olvListaField.Items(9).SubItems(2).Text
            riga.AC3PID = olvListaField.Items(10).SubItems(2).Text
            riga.PMTPID = olvListaField.Items(11).SubItems(2).Text
            riga.VType = olvListaField.Items(12).SubItems(2).Text
            riga.AudioChannel = olvListaField.Items(13).SubItems(2).Text
            riga.AC3Delay = olvListaField.Items(14).SubItems(2).Text
            riga.PCMDelay = olvListaField.Items(15).SubItems(2).Text
            riga.SubtitlePD = olvListaField.Items(16).SubItems(2).Text
            riga.TeletextPID = olvListaField.Items(17).SubItems(2).Text
            ' Counts semicolons in the PID text. For example, "100;101;" splits into three parts
            ' and gives 2, while "100;101" gives 1.
            riga.Audio_num = Split(olvListaField.Items(18).SubItems(2).Text, ";").Length - 1
            riga.Audio_pid = olvListaField.Items(18).SubItems(2).Text
            riga.Audio_type = olvListaField.Items(19).SubItems(2).Text
            riga.Audio_Lang = olvListaField.Items(20).SubItems(2).Text
            riga.HD = olvListaField.Items(21).SubItems(2).Text
            riga.criptato = olvListaField.Items(22).SubItems(2).Text
            riga.blocked = olvListaField.Items(23).SubItems(2).Text
            riga.lock = olvListaField.Items(24).SubItems(2).Text
            riga.skip = olvListaField.Items(25).SubItems(2).Text
            riga.tunerA = olvListaField.Items(26).SubItems(2).Text
            riga.tunerB = olvListaField.Items(27).SubItems(2).Text
            riga.TV = olvListaField.Items(28).SubItems(2).Text
            riga.radio = olvListaField.Items(29).SubItems(2).Text
            riga.u4K = olvListaField.Items(30).SubItems(2).Text
            riga.newServ = olvListaField.Items(31).SubItems(2).Text
            riga.bNoSDT = olvListaField.Items(32).SubItems(2).Text
            riga.bNoPMT = olvListaField.Items(33).SubItems(2).Text
            riga.SFlags = olvListaField.Items(34).SubItems(2).Text
            riga.ServiceNumber = olvListaField.Items(35).SubItems(2).Text
            riga.Servicetype = olvListaField.Items(36).SubItems(2).Text
            riga.URL = olvListaField.Items(37).SubItems(2).Text
            riga.decodifica = olvListaField.Items(38).SubItems(2).Text


            ' Channel type keys 0 and 1 override the TV and radio flags just copied from the grid;
            ' any other key keeps the grid values.
            If riga.typeCanale = 0 Then
                riga.TV = True
                riga.radio = False


            End If
            If riga.typeCanale = 1 Then
                riga.TV = False
                riga.radio = True


            End If

        Next

        ' Cleared so that closing after a save does not prompt again.
        flag_modificato = False

        ' Unlike the fields above, these three are written onto rigaCanale itself, after the loop,
        ' whether or not any list entry matched.
        rigaCanale.input_stream_id = olvListaField.Items(39).SubItems(2).Text
        rigaCanale.pls_code = olvListaField.Items(40).SubItems(2).Text
        rigaCanale.pls_mode = olvListaField.Items(41).SubItems(2).Text

    End Sub

    Private Sub olvListaField_FormatRow(sender As Object, e As BrightIdeasSoftware.FormatRowEventArgs) Handles olvListaField.FormatRow

        ' Gives all three columns of every row the font FontRighe returns for the item's current
        ' size.
        Dim fontRiga = FontRighe(e.Item.Font.Size)
        e.Item.SubItems(0).Font = fontRiga
        e.Item.SubItems(1).Font = fontRiga
        e.Item.SubItems(2).Font = fontRiga
    End Sub

    ''' <summary>
    ''' Dragging uses the title label lblTesto. The press point is stored in the label's own
    ''' coordinates.
    ''' </summary>
    Public Sub MoveForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseDown
        ' Make sure the mouse button pressed is the left button.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            Me.MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            Me.MoveForm_MousePosition = e.Location
        End If
    End Sub

    Public Sub MoveForm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseMove
        If Me.MoveForm Then
            ' The label moves with the form, so the pointer's offset from the stored point is the
            ' distance to shift. For example, pressing at (10,5) and moving to (14,7) moves the
            ' form by (4,2).
            Me.Location = Me.Location + (e.Location - Me.MoveForm_MousePosition)

        End If
    End Sub

    Public Sub MoveForm_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseUp
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            Me.MoveForm = False
            Me.Cursor = Cursors.Default
        End If
    End Sub


    Private Sub frmModificaCanale_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Paints a solid gray border just inside the client area on every repaint.
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub

    ''' <summary>
    ''' Closes without checking flag_modificato, so unsaved edits are dropped, and leaves Tag as
    ''' Nothing.
    ''' </summary>
    Private Sub bt_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_close.Click
        Me.Cursor = Cursors.Default
        Tag = Nothing

        Me.Dispose()
    End Sub

End Class
