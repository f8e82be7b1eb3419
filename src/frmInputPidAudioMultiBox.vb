''' <summary>
''' Edits a list of audio entries that the caller passes in as three semicolon-separated strings:
''' PID, type and language, matched up by position. On load the strings are split into
''' structurePidAudio rows and shown in an ObjectListView. Cell edits use a combo box filled from
''' wtb_TypeAudio or wtb_AudioLanguage, or a 0–65535 numeric picker for the PID. The context menu
''' adds and removes rows. Save rebuilds the three public strings from the rows, with a semicolon
''' after each field, and disposes the form; close disposes it without rewriting them.
''' </summary>
Public Class frmInputPidAudioMultiBox
    Public wPidAudio As String
    Public wtypeAudio As String
    Public wLangAudio As String
    Private tb_PidAudio As New List(Of structurePidAudio)
    Dim flag_modificato As Boolean = False

    Private Sub frmInputPidAudioMultiBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim FieldPid() As String = Split(wPidAudio, ";")
        Dim FieldType() As String = Split(wtypeAudio, ";")
        Dim FieldLang() As String = Split(wLangAudio, ";")

        ' Every entry ends in ";", so Split yields one trailing empty element, which the loop
        ' skips. For example, "100;200;" splits into three parts and indexes 0 and 1 are read. An
        ' empty wPidAudio splits into one element and adds no rows. The type and language strings
        ' need at least as many fields as the PID string, or the indexing throws.
        For i As Integer = 0 To FieldPid.Length - 2
            Dim itemplus As New structurePidAudio
            itemplus.LangAudio = FieldLang(i)
            ' The round trip through CInt turns numeric text such as "007" into "7". Non-numeric
            ' text throws here.
            itemplus.PidAudio = CStr(CInt(FieldPid(i)))
            itemplus.TypeAudio = FieldType(i)
            tb_PidAudio.Add(itemplus)
        Next

        Dim HS As New BrightIdeasSoftware.HeaderFormatStyle()
        HS.SetFont(New Drawing.Font(pfc.Families(0), 10))
        olvListaField.HeaderFormatStyle = HS
        olvListaField.ShowGroups = False
        olvListaField.PrimarySortOrder = Windows.Forms.SortOrder.None
        olvListaField.SortGroupItemsByPrimaryColumn = False
        ' A single click opens an editor, and CellEditStarting swaps in the custom controls.
        olvListaField.CellEditActivation = BrightIdeasSoftware.ObjectListView.CellEditActivateMode.SingleClick
        ' Save reads tb_PidAudio, so the rows bound here are the ones it writes back.
        olvListaField.SetObjects(tb_PidAudio)
        olvListaField.Refresh()

    End Sub

    Private Sub ObjectListView1_CellEditFinishing(ByVal sender As Object, ByVal e As BrightIdeasSoftware.CellEditEventArgs) Handles olvListaField.CellEditFinishing
        If e.Value <> e.NewValue Then flag_modificato = True
        ' The cell stores the combo's displayed Text, not the selected DictionaryEntry, so the row
        ' keeps the same text form it was loaded with.
        If TypeOf e.Control Is ComboBox Then
            e.NewValue = CType(e.Control, ComboBox).Text
            e.Column.PutValue(e.RowObject, CType(e.Control, ComboBox).Text)

        End If

        If TypeOf e.Control Is NumericUpDown Then
            ' An empty picker text is reported to the list as "0", while PutValue writes the
            ' picker's text unchanged.
            e.NewValue = If(CType(e.Control, NumericUpDown).Text = "", "0", CType(e.Control, NumericUpDown).Text)
            e.Column.PutValue(e.RowObject, CType(e.Control, NumericUpDown).Text)
        End If


    End Sub

    Private Sub olvListaField_FormatRow(sender As Object, e As BrightIdeasSoftware.FormatRowEventArgs) Handles olvListaField.FormatRow
        ' All four sub-items get the same font, so the list needs at least four columns here.
        Dim rowFont = FontRighe(e.Item.Font.Size)
        e.Item.SubItems(0).Font = rowFont
        e.Item.SubItems(1).Font = rowFont
        e.Item.SubItems(2).Font = rowFont
        e.Item.SubItems(3).Font = rowFont
    End Sub

    Private Sub ObjectListView1_CellEditStarting(ByVal sender As Object, ByVal e As BrightIdeasSoftware.CellEditEventArgs) Handles olvListaField.CellEditStarting
        Dim row As Object = e.RowObject
        ' New editor controls are built on every edit start, and only the one matching the column
        ' is handed to the list.
        Dim cbValue As New ComboBox
        Dim nuPicker As New NumericUpDown
        Dim _minValue As Long = 0
        Dim _maxValue As Long = 0

        ' Figure out which column is being edited and build a custom control with
        ' values/choices for that column
        Select Case e.Column.AspectName
            Case "TypeAudio"
                cbValue.SetBounds(e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 10, e.CellBounds.Height)
                cbValue.Font = New Drawing.Font(pfc.Families(0), cbValue.Font.Size)
                cbValue.DropDownStyle = ComboBoxStyle.DropDownList
                cbValue.FlatStyle = FlatStyle.Popup
                cbValue.Items.Clear()
                cbValue.DisplayMember = "key"
                cbValue.ValueMember = "value"

                ' Type entries whose key is -1 are left out of the choices. The language list
                ' below has no such filter.
                For Each z In wtb_TypeAudio.Where(Function(tb1 As tabellaDati)
                                                      Return tb1.key <> -1
                                                  End Function)
                    cbValue.Items.Add(New DictionaryEntry(z.Descrizione, z.key))
                Next
                ' Selecting the first entry gives the combo a value, then setting Text tries to
                ' move the selection to the cell's current text.
                cbValue.SelectedIndex = 0
                cbValue.Text = e.Value
                e.Control = cbValue

            Case "LangAudio"
                cbValue.SetBounds(e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 10, e.CellBounds.Height)
                cbValue.Font = New Drawing.Font(pfc.Families(0), cbValue.Font.Size)
                cbValue.DropDownStyle = ComboBoxStyle.DropDownList
                cbValue.FlatStyle = FlatStyle.Popup
                cbValue.Items.Clear()
                cbValue.DisplayMember = "key"
                cbValue.ValueMember = "value"
                For Each Z In wtb_AudioLanguage
                    cbValue.Items.Add(New DictionaryEntry(Z.Descrizione, Z.key))
                Next
                cbValue.SelectedIndex = 0
                cbValue.Text = e.Value
                e.Control = cbValue

            Case "PidAudio"
                ' A non-numeric value, such as the empty PID of a freshly inserted row, skips the
                ' numeric picker and leaves the list's own editor in place.
                If Not IsNumeric(e.Value) Then Exit Sub
                nuPicker.SetBounds(e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width - 10, e.CellBounds.Height)
                ' 65535 is the largest value a 16-bit unsigned PID can hold.
                _maxValue = 65535
                _minValue = 0
                nuPicker.Font = New Drawing.Font(pfc.Families(0), nuPicker.Font.Size)
                nuPicker.Minimum = _minValue
                nuPicker.Maximum = _maxValue
                nuPicker.Text = e.Value
                e.Control = nuPicker


        End Select
    End Sub

    Private Sub cmsControlloPidAudio_Inserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsControlloPidAudio_Inserisci.Click
        Dim itemplus As New structurePidAudio
        tb_PidAudio.Add(itemplus)
        olvListaField.SetObjects(tb_PidAudio)
        ' The new row is appended at the end, so selecting Count - 1 highlights it.
        olvListaField.SelectedIndex = tb_PidAudio.Count - 1
        olvListaField.Refresh()
    End Sub

    Private Sub btChiudi_Click(sender As Object, e As EventArgs) Handles btChiudi.Click
        ' Disposing without touching wPidAudio, wtypeAudio or wLangAudio leaves them exactly as
        ' they were passed in.
        Me.Tag = Nothing
        Me.Dispose()
    End Sub

    Private Sub btSalva_Click(sender As Object, e As EventArgs) Handles btSalva.Click
        wPidAudio = ""
        wtypeAudio = ""
        wLangAudio = ""

        For Each z In tb_PidAudio
            ' A PID of zero is written as "0" even when its type and language are empty. Any other
            ' PID must have both, or the message is shown and the form stays open.
            If CDbl(z.PidAudio) = 0 Then
                wPidAudio &= "0;"
                wtypeAudio &= z.TypeAudio & ";"
                wLangAudio &= z.LangAudio & ";"
            Else
                wPidAudio &= z.PidAudio & ";"
                If z.LangAudio = "" Or z.TypeAudio = "" Then
                    Dim frm As New frmMessageBox("Display", messageIcon.Critical, msg002)
                    frm.ShowDialog()
                    Refresh()
                    Exit Sub
                End If
                wtypeAudio &= z.TypeAudio & ";"
                wLangAudio &= z.LangAudio & ";"
            End If
        Next
        olvListaField.Dispose()
        Me.Dispose()
    End Sub

    Private Sub cmsControlloPidAudio_Cancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsControlloPidAudio_Cancella.Click
        ' Removes the row at SelectedIndex and rebinds the list so it shows the shortened list.
        If olvListaField.SelectedObjects.Count = 0 Then Exit Sub
        Dim k As Integer = olvListaField.SelectedIndex
        tb_PidAudio.RemoveAt(k)
        olvListaField.SetObjects(tb_PidAudio)
        olvListaField.Refresh()
    End Sub

    Public Sub ImpostaLingua()
        ' With no language set, the designer texts are kept.
        If s_Lingua = "" Then Exit Sub
        btSalva.Text = CercaTraduzione("salva", s_Lingua)
        btChiudi.Text = CercaTraduzione("chiudi", s_Lingua)
        lblTesto.Text = CercaTraduzione("gestionepidaudio", s_Lingua)
    End Sub
    ''' <summary>
    ''' ImpostaLingua and ImpostaFont run after InitializeComponent because they set properties on
    ''' controls it creates.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ImpostaLingua()
        ImpostaFont(Me)
        ImpostaFont(cmsControlloPidAudio)
    End Sub
    ''' <summary>
    ''' Drag state for moving the borderless form by its title label: set on left press, cleared on
    ''' left release.
    ''' </summary>
    Public MoveForm As Boolean
    Public MoveForm_MousePosition As Point

    Public Sub MoveForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            MoveForm_MousePosition = e.Location
        End If
    End Sub

    Public Sub MoveForm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseMove
        If MoveForm Then
            ' e.Location is relative to the label, so the form shifts by how far the pointer has
            ' moved from the press point. For example, pressing at (10,5) and moving to (14,8)
            ' shifts the form by (4,3). Because the label moves with the form, the anchor stays
            ' valid.
            Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)
        End If
    End Sub

    Public Sub MoveForm_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MoveForm = False
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub frmInputPidAudioMultiBox_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Draws a one-pixel gray border around the client area on every repaint.
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub

    Private Sub bt_close_Click(sender As Object, e As EventArgs) Handles bt_close.Click
        ' Resets the cursor in case a drag left it in the move shape, then closes the same way as
        ' btChiudi.
        Me.Cursor = Cursors.Default
        Me.Tag = Nothing
        Me.Dispose()
    End Sub
End Class
