' Fills missing stream identifiers in the shared channel list from per-satellite XML lists fetched
' over the web. The Save button first checks connectivity. It then walks each distinct satellite
' name and position, loads that position's list, and matches channels on position, TID, NID and
' SID. Published values are copied only into fields that are still empty or hold a placeholder.
' The result flag tells the caller whether the update ran, and the other handlers localise the
' texts, draw a border and let the form be dragged by its label.
Imports System.net
Imports System.Windows.Forms
Imports System.Xml
Imports System.Xml.Serialization
Public Class frmAggiornaPID
    ''' <summary>
    ''' Read by the caller after the form closes: True only when the download loop finished, False
    ''' on cancel or when the connectivity check fails.
    ''' </summary>
    Public risposta As Boolean
    ''' <summary>
    ''' Holds the entries for the satellite being processed; it is replaced on each iteration and
    ''' also bound as the data source of a grid on frmTabelle.
    ''' </summary>
    Public tbD_PID As New List(Of importDati)
    Dim regKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("eSettings+", True)
    'Tool To Move a Form
    Public MoveForm As Boolean
    Public MoveForm_MousePosition As Point

    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    Private Sub frmAggiornaPID_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        lblTesto2.Text = Replace(msg032, "{", Chr(10))
        SendMessage(tsProgressBar1.Handle, &H410, 2, 0)
    End Sub
    Private Sub btSalva_Click(sender As System.Object, e As System.EventArgs) Handles btSalva.Click
        ''Test collegamento Internet
        Dim Cls_ftp As New ftp
        ' Checked before the cursor or panel change, so on failure the form just shows the error
        ' and closes reporting False.
        If Cls_ftp.ConnessioneInternet() = False Then
            Dim _frmmsg As New frmMessageBox("Display", messageIcon.Errore, msg024)
            _frmmsg.ShowDialog()
            risposta = False
            Me.Refresh()
            Me.Close()
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        pnlScelta.Enabled = False
        ' Yields name and position pairs, e.g. three channels on A at 13 and one on B at 19 give
        ' two pairs, so Maximum is 2 and the bar advances once per pair; two names sharing a
        ' position load the same file twice.
        Dim OrdinaLista = (From tb1 In w_tb_ListaCanaliGenerali Select nomeSat = tb1.NomeSatellite, tb1.satPos).Distinct


        Me.tsProgressBar1.Maximum = OrdinaLista.Count
        Dim contatore As Integer = 1


        For Each kk In OrdinaLista
            Dim baseFile As String = "http://satchannels.example/channel/"


            tbD_PID = deserializeXML(baseFile & "backupdatiSat_NEW" & kk.satPos.ToString & ".xml", "importdati")
            lblInfo.Text = kk.nomeSat
            tsProgressBar1.Increment(1)
            ' The downloads run synchronously on the UI thread, so DoEvents lets the label and bar
            ' repaint between satellites.
            System.Windows.Forms.Application.DoEvents()
            ' A satellite with no published entries only advances the progress bar, and its
            ' channels keep their values.
            If tbD_PID.Count = 0 Then

            Else
                frmTabelle.DataGridView8.DataSource = tbD_PID
                For Each tb1 In w_tb_ListaCanaliGenerali.Where(Function(tbx) tbx.satPos = kk.satPos)
                    ' Find returns the first entry matching all four keys, or Nothing, in which
                    ' case the channel is left unchanged.
                    Dim PID_info As importDati = tbD_PID.Find(Function(fx As importDati)
                                                                  Return (fx.possat = tb1.satPos _
                                                        And fx.TID = tb1.TID _
                                                        And fx.NID = tb1.NID _
                                                        And fx.SID = tb1.SID)

                                                              End Function)
                    ' Each field is overwritten only when empty or a placeholder: 0 or -1 for
                    ' numeric PIDs, empty or ";" for audio strings (plus "-1;" for the audio PID),
                    ' empty or "NULL" for the encoding; e.g. PCRPID -1 with published PCR 256
                    ' becomes 256, while 512 is kept.
                    If Not PID_info Is Nothing Then
                        ''PCRPID
                        If tb1.PCRPID = 0 Or tb1.PCRPID = -1 Then tb1.PCRPID = PID_info.PCR
                        ''Audio_Lang
                        If tb1.Audio_Lang = "" Or tb1.Audio_Lang = ";" Then tb1.Audio_Lang = PID_info.A_Lang
                        ''Audio_pid
                        If tb1.Audio_pid = "" Or tb1.Audio_pid = ";" Or tb1.Audio_pid = "-1" & ";" Then tb1.Audio_pid = PID_info.A_PID
                        ''Audio_type
                        If tb1.Audio_type = "" Or tb1.Audio_type = ";" Then tb1.Audio_type = PID_info.A_type
                        ''Codifica
                        If tb1.decodifica = "" Or tb1.decodifica = "NULL" Then tb1.decodifica = PID_info.Codifica
                        ' The encryption flag is set whenever a published entry matches, from the
                        ' encoding kept above, so the two agree.
                        tb1.criptato = If(tb1.decodifica = "NULL", 0, 1)
                        ''pmt
                        If tb1.PMTPID = 0 Or tb1.PMTPID = -1 Then tb1.PMTPID = PID_info.PMT
                        ''vpid
                        If tb1.VPID = 0 Or tb1.VPID = -1 Then tb1.VPID = PID_info.V_PID

                    End If

                Next
                contatore += 1

            End If
        Next


        ' Cursor and panel are restored only on this completed path, and the form closes with
        ' True.
        Me.Cursor = Cursors.Default
        pnlScelta.Enabled = True
        risposta = True
        Me.Close()
    End Sub

    Private Sub btChiudi_Click(sender As System.Object, e As System.EventArgs) Handles btChiudi.Click
        risposta = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Load runs after the constructor, so its msg032 text for lblTesto2 replaces the translation
    ''' set here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ImpostaLingua()
        ImpostaFont(Me)
    End Sub

#Region "Setta Lingua Form"
    Public Sub ImpostaLingua()
        ' An empty language leaves the designer texts in place.
        If s_Lingua = "" Then
            Exit Sub
        End If
        btSalva.Text = CercaTraduzione("SI", s_Lingua)
        btChiudi.Text = CercaTraduzione("NO", s_Lingua)
        lblTesto2.Text = CercaTraduzione("importapid", s_Lingua)
    End Sub
#End Region


    ''' <summary>
    ''' Stores where inside the label the press happened, and MouseMove uses it as the anchor.
    ''' </summary>
    Public Sub MoveForm_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lblTesto.MouseDown
        ' Al click del controllo sposta il form
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            MoveForm_MousePosition = e.Location
        End If
    End Sub

    Public Sub MoveForm_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lblTesto.MouseMove
        ' The label moves with the form, so e.Location stays relative to it, and adding its offset
        ' from the anchor keeps the grabbed point under the pointer.
        If MoveForm Then Me.Location = Me.Location + (e.Location - MoveForm_MousePosition)
    End Sub

    Public Sub MoveForm_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lblTesto.MouseUp
        ' Al rilascio del pulsante del mouse blocca lo spostamento del form
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            MoveForm = False
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub frmAggiornaPID_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub


    ''' <summary>
    ''' Clears Tag and disposes the form instead of calling Close, so risposta keeps whatever value
    ''' it already had.
    ''' </summary>
    Private Sub bt_close_Click(sender As System.Object, e As System.EventArgs)
        Me.Cursor = Cursors.Default
        Me.Tag = Nothing
        Me.Dispose()
    End Sub
End Class
