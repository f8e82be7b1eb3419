' Provides the remote-pane commands and the hand-made window frame for the FTP editor form.
' Rename, delete and download each read the selection from olvREMOTE, pass the work to the shared
' client or to a modal helper form, and then reload the affected listing from the path shown in
' txtInfoRemote or txtInfoLocal. The form draws its own gray border, moves when its title label is
' dragged (tracked through the MoveForm fields), and resizes by answering WM_NCHITTEST itself.
' ImpostaLingua loads translated captions and message texts that later dialogs use, so it must run
' before those texts appear. client_StatusChanged writes the client's status messages to the log
' list.
Imports System.IO
Imports System.Linq
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports System.Reflection
Partial Public Class frmEditorFTP
    Inherits System.Windows.Forms.Form

#Region "Enum"

    ''' <summary>
    ''' Members take the values 0 to 3 in the order they are declared, because no values are given
    ''' explicitly.
    ''' </summary>
    Public Enum TipoFile
        ParentDirectory
        Directory
        Link
        File
    End Enum

#End Region

    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    ' Traduzioni etichette connetti/disconnetti
    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------

    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    ' Variabili per lo spostamento della maschera nello schermo
    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Public MoveForm As Boolean
    ''' <summary>
    ''' Holds the point inside lblTesto where the left button went down. It stays fixed for the
    ''' whole drag, and MoveForm_MouseMove measures each mouse move against it.
    ''' </summary>
    Public MoveForm_MousePosition As Point

#Region "Imports"
#End Region

#Region "structures"
    ''' <summary>
    ''' Sequential layout keeps the fields in declaration order, so the structure matches the native
    ''' layout that SHGetFileInfo fills in.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Private Structure SHFILEINFO
        Public hIcon As IntPtr ' : handle to the icon that represents the file
        Public iIcon As Integer ' : index of the icon image within the system image list
        Public dwAttributes As Integer
        ''' <summary>
        ''' ByValTStr with a SizeConst embeds a fixed-length character buffer inside the structure
        ''' instead of a pointer, which the native structure requires for both name fields.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)>
        Public szDisplayName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)>
        Public szTypeName As String
    End Structure
    ''' <summary>
    ''' This flag asks SHGetFileInfo to put an icon handle into SHFILEINFO.hIcon.
    ''' </summary>
    Const SHGFI_ICON As Int32 = &H100
    ''' <summary>
    ''' Windows sends this message to ask which part of the window lies under the cursor. The HT
    ''' values below are the answers WndProc returns.
    ''' </summary>
    Const WM_NCHITTEST As Int32 = &H84
    Const HTLEFT = 10
    Const HTRIGHT = 11
    Const HTTOPLEFT = 13
    Const HTTOPRIGHT = 14
    Const HTBOTTOM = 15
    Const HTBOTTOMRIGHT = 17
    ''' <summary>
    ''' Visual Basic structures use sequential layout by default. Each LPWStr field is marshalled as
    ''' a pointer to a wide-character string.
    ''' </summary>
    Private Structure SHELLEXECUTEINFOW
        Public cbSize As UInteger
        Public fMask As UInteger
        Public hwnd As IntPtr
        <MarshalAs(UnmanagedType.LPWStr)>
        Public lpVerb As String
        <MarshalAs(UnmanagedType.LPWStr)>
        Public lpFile As String
        <MarshalAs(UnmanagedType.LPWStr)>
        Public lpParameters As String
        <MarshalAs(UnmanagedType.LPWStr)>
        Public lpDirectory As String
        Public nShow As Int32
        Public hInstApp As IntPtr
        Public lpIDList As IntPtr
        <MarshalAs(UnmanagedType.LPWStr)>
        Public lpClass As String
        Public hkeyClass As IntPtr
        Public dwHotKey As UInteger
        ''' <summary>
        ''' This field stands in for a native union, so only one of its two handles is meaningful at
        ''' any time.
        ''' </summary>
        Public Union1 As Anonymous_98a511c6_8aeb_4e58_afe9_4f14a656c4cc
        Public hProcess As IntPtr
    End Structure
    ''' <summary>
    ''' With explicit layout and both fields at offset 0, hIcon and hMonitor share the same storage,
    ''' and writing one overwrites the other.
    ''' </summary>
    <StructLayout(LayoutKind.Explicit)>
    Private Structure Anonymous_98a511c6_8aeb_4e58_afe9_4f14a656c4cc
        <FieldOffset(0)>
        Public hIcon As IntPtr
        <FieldOffset(0)>
        Public hMonitor As IntPtr
    End Structure
#End Region

    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    ' Rinomina il file remoto selezionato
    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub RinominaFileREMOTE()
        ' Does nothing when no row is selected. When several rows are selected, only
        ' SelectedObject is renamed.
        If olvREMOTE.SelectedObject IsNot Nothing Then
            ' The row object holds the remote folder in PathFile and the bare name in NomeFile, so
            ' the full path is built as PathFile & "/" & name.
            Dim elemento As directoryWIN_FTP = CType(olvREMOTE.SelectedObject, directoryWIN_FTP)
            Dim nomeVecchio As String = elemento.NomeFile
            Dim frmInput As New frmInputBox()
            frmInput.Testo = "Rinomina file"
            frmInput.txtInput.Text = nomeVecchio
            frmInput.ShowDialog()
            Me.Refresh()
            ' The input dialog leaves Tag as Nothing when no new name is confirmed, and in that
            ' case nothing is sent to the server.
            If frmInput.Tag IsNot Nothing Then
                ' The new name goes through UTF8toDefault before use, while the old name is sent
                ' exactly as it appeared in the listing.
                client.FtpFileRename(elemento.PathFile & "/" & nomeVecchio, elemento.PathFile & "/" & UTF8toDefault(CStr(frmInput.Tag)))
                ' Relists the folder shown in txtInfoRemote so the grid shows the renamed entry.
                ListRemoteDirectory(txtInfoRemote.Text)
                frmInput.Dispose()
            End If
        End If
    End Sub

    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    ' Elimina i file remoti selezionati
    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub EliminaFileREMOTE()
        ' Returns without asking anything when the selection is empty.
        If olvREMOTE.SelectedObjects.Count > 0 Then
            ' msg055 is filled by ImpostaLingua, so the confirmation text depends on that method
            ' having run first.
            Dim conferma As New frmMessageBox("Input", messageIcon.info, msg055)
            conferma.ShowDialog()
            Me.Refresh()
            If conferma.Risposta Then
                Me.Cursor = Cursors.WaitCursor
                ' The helper form gets the whole list view and the shared client, and it reads the
                ' selection and performs the deletes itself while shown modally.
                Dim frmCancella As New frmEditorFTP_Cancella With {.tbdati = olvREMOTE, .clientDelete = client}
                frmCancella.ShowDialog()
                Me.Cursor = Cursors.Default
                ' Runs only after confirmation. It reloads the remote folder so deleted entries
                ' disappear.
                ListRemoteDirectory(txtInfoRemote.Text)
            End If
        End If
    End Sub

    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    ' Scarica i file remoti selezionati nella cartella locale
    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub downloadFile(ByVal pathDirDest As String)
        If olvREMOTE.SelectedObjects.Count > 0 Then
            Me.Cursor = Cursors.WaitCursor
            ' While the handler is detached, status changes raised by the client during the
            ' transfer do not reach client_StatusChanged. No log lines are added and no DoEvents
            ' call comes from that path.
            RemoveHandler client.ftpStatusChanged, AddressOf client_StatusChanged
            Dim frmDownload As New frmEditorFTP_Download With {.tbdati = olvREMOTE, .clientDownload = client, .path_remote = txtInfoRemote.Text, .path_local = txtInfoLocal.Text}
            frmDownload.ShowDialog()
            ' Reattaches the handler after the modal dialog closes, so logging resumes for later
            ' operations.
            AddHandler client.ftpStatusChanged, AddressOf client_StatusChanged
            Me.Cursor = Cursors.Default
            ' Reloads the local pane from txtInfoLocal, the same folder passed as path_local, so
            ' downloaded files become visible.
            caricaTabellaExplorer(txtInfoLocal.Text)
        End If
    End Sub

    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    ' Spostamento della maschera trascinando l'etichetta del titolo
    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub MoveForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseDown
        ' Only the left button starts a drag. Other buttons leave MoveForm unchanged.
        If e.Button = MouseButtons.Left Then
            MoveForm = True
            Me.Cursor = Cursors.NoMove2D
            MoveForm_MousePosition = e.Location
        End If
    End Sub
    Public Sub MoveForm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseMove
        If MoveForm Then
            ' Shifts the form by the cursor's offset from the grab point. Example: grab at (10,10)
            ' and move to (15,12), and the form moves by (5,2). Because the label moves with the
            ' form, the grab point stays under the cursor.
            Location += CType(e.Location - CType(MoveForm_MousePosition, Size), Size)
        End If
    End Sub
    Public Sub MoveForm_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTesto.MouseUp
        If e.Button = MouseButtons.Left Then
            ' Clearing the flag stops MoveForm_MouseMove from moving the form on later mouse
            ' moves.
            MoveForm = False
            Me.Cursor = Cursors.Default
        End If
    End Sub

    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    ' Permette il bypass della procedura standard di windows facendo il disegno a mano dei bordi
    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub frmEditorFTP_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Draws a one-pixel gray line around the client area on every repaint.
        ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    ' Permette il bypass della procedura standard di windows,
    ' quando viene rilevato un clik sul bordo ed eseguita
    ' una ridimensione manuale
    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Protected Overrides Sub WndProc(ByRef m As Message)
        ' Only hit-test messages are handled here. Every other message goes to the base form
        ' unchanged.
        If (m.Msg = WM_NCHITTEST) Then
            ' LParam packs the screen X in its low 16 bits and Y in its high 16 bits, and the
            ' Point(Int32) constructor splits them the same way.
            Dim pos As New Point(m.LParam.ToInt32()) 'X and Y coordinates of cursor
            pos = PointToClient(pos) 'Convert from screen to client coordinates

            ' Corners are tested before edges, so a point such as (2,2) reports the top-left
            ' corner rather than the top border. Each band is 5 pixels wide and measured against
            ' the form's Width and Height.
            If pos.X < 5 AndAlso pos.Y < 5 Then 'Top-left corner
                m.Result = CType(HTTOPLEFT, IntPtr)
            ElseIf pos.X > Width - 5 AndAlso pos.Y < 5 Then 'Top-right corner
                m.Result = CType(HTTOPRIGHT, IntPtr)
            ElseIf pos.Y < 5 Then 'Top border
                m.Result = CType(12, IntPtr)
            ElseIf pos.X < 5 AndAlso pos.Y > Height - 5 Then 'Bottom-left corner
                m.Result = CType(16, IntPtr)
            ElseIf pos.X > Width - 5 AndAlso pos.Y > Height - 5 Then 'Bottom-right corner
                m.Result = CType(HTBOTTOMRIGHT, IntPtr)
            ElseIf pos.Y > Height - 5 Then 'Bottom border
                m.Result = CType(HTBOTTOM, IntPtr)
            ElseIf pos.X < 5 Then 'Left border
                m.Result = CType(HTLEFT, IntPtr)
            ElseIf pos.X > Width - 5 Then 'Right border
                m.Result = CType(HTRIGHT, IntPtr)
            Else
                ' Points outside every 5-pixel band get the default hit test, so the interior
                ' behaves normally.
                MyBase.WndProc(m)
            End If
        Else
            MyBase.WndProc(m)
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    ' Visualizza in modalità massimo o minimo, il form
    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub bt_maxz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_max.Click
        ' Toggles between Normal and Maximized and swaps the button caption to match. A minimized
        ' window is left unchanged.
        If Me.WindowState = FormWindowState.Normal Then
            Me.WindowState = FormWindowState.Maximized
            bt_max.Text = "2"
        ElseIf Me.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Normal
            bt_max.Text = "1"
        End If
    End Sub
    Private Sub bt_min_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_min.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
    Private Sub bt_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        ' Disposing the form closes it and releases its controls.
        Me.Dispose()
    End Sub

    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    ' Permette di ricavare l'icona corrispondente al file passato
    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Function AddImages(ByVal strFileName As String) As Bitmap
        Dim FI As New SHFILEINFO()
        ' A zero return means the shell could not supply information for the path, and the method
        ' then throws rather than returning an empty image.
        Dim retval As IntPtr = SHGetFileInfo(strFileName, 0, FI, Marshal.SizeOf(FI), SHGFI_ICON)
        If retval.Equals(IntPtr.Zero) Then
            Throw New ApplicationException("Could not retrieve icon")
        End If
        Dim tipiParametri As Type() = {GetType(IntPtr)}
        ' Uses reflection to find Icon's non-public constructor that takes an IntPtr, so an Icon
        ' object can be built around the raw handle returned in FI.hIcon.
        Dim costruttore As ConstructorInfo = GetType(Icon).GetConstructor(BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, tipiParametri, Nothing)
        Dim parametri As Object() = {FI.hIcon}
        ' Converts the wrapped icon to a Bitmap, which is what the caller receives.
        Return CType(costruttore.Invoke(parametri), Icon).ToBitmap()
    End Function

    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    ' Visualizza in formato comprensivile la grandezza del file
    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Public Function GetFileSize(ByVal byteCount As Long) As String
        ' Stays "0 Bytes" for zero or negative counts, because no branch below matches them.
        Dim size As String = "0 Bytes"

        ' Larger units are tested first, so each count takes the biggest unit it reaches. Example:
        ' 1536 gives 1536/1024 = 1.5, shown as "1.5 KB". The format "##.##" keeps at most two
        ' decimals and drops trailing zeros, so 1048576 becomes "1 MB".
        If byteCount >= 1073741824.0 Then 'GB
            size = String.Format("{0:##.##}", byteCount / 1073741824.0) + " GB"
        ElseIf byteCount >= 1048576.0 Then 'MB
            size = String.Format("{0:##.##}", byteCount / 1048576.0) + " MB"
        ElseIf byteCount >= 1024.0 Then 'KB
            size = String.Format("{0:##.##}", byteCount / 1024.0) + " KB"
        ElseIf byteCount > 0 AndAlso byteCount < 1024.0 Then 'Bytes
            size = byteCount.ToString() + " Bytes"
        End If

        Return size
    End Function

    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    ' Aggiorna l'area di debug della comunicazione FTP
    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub client_StatusChanged(ByVal newStatus As String) Handles client.ftpStatusChanged
        ' Each entry is prefixed with the current local date and time.
        lbLog.Items.Add(Now.ToString() & " " & newStatus)

        ' Scrolls the list so the newest entry, just added at the end, is visible. The count is at
        ' least 1 here, so the index is never negative.
        lbLog.TopIndex = lbLog.Items.Count - 1
        ' Lets the log repaint while the client keeps running on the UI thread during longer
        ' operations.
        Application.DoEvents()
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    ' Prende le variabili della traduzione corretta
    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Sub ImpostaLingua()
        ' Each caption is looked up by a fixed key in the language held in s_Lingua. trad_connetti
        ' and trad_disconnetti are kept so the connect button can later switch between the two
        ' texts.
        trad_connetti = CercaTraduzione("connetti", s_Lingua)
        trad_disconnetti = CercaTraduzione("disconnetti", s_Lingua)

        ' Sets the connect button to the "connect" text; the disconnect text is stored for later
        ' use.
        tbConnect.Text = trad_connetti

        lblTesto.Text = CercaTraduzione("editorftp", s_Lingua)
        ToolStrip_Profilo.Text = CercaTraduzione("profilo", s_Lingua)
        ToolStrip_Host.Text = CercaTraduzione("host", s_Lingua)
        ToolStrip_User.Text = CercaTraduzione("des_User", s_Lingua)
        ToolStrip_Password.Text = CercaTraduzione("des_Password", s_Lingua)
        ToolStrip_port.Text = CercaTraduzione("port", s_Lingua)

        'MENU PULSANTI
        TsMenuLocal_Home.Text = CercaTraduzione("home", s_Lingua)
        TsMenuLocal_Home.ToolTipText = CercaTraduzione("home", s_Lingua)
        TsMenuLocal_CartellaSuperiore.ToolTipText = CercaTraduzione("cartellasuperiore", s_Lingua)
        TsMenuLocal_CreaCartella.ToolTipText = CercaTraduzione("creacartella", s_Lingua)
        TsMenuLocal_Elimina.ToolTipText = CercaTraduzione("cancellafile", s_Lingua)
        TsMenuLocal_Refresh.ToolTipText = CercaTraduzione("refresh", s_Lingua)
        TsMenuLocal_Rinomina.ToolTipText = CercaTraduzione("rinominafile", s_Lingua)
        TsMenuLocal_Upload.Text = CercaTraduzione("upload", s_Lingua)
        TsMenuLocal_Upload.ToolTipText = CercaTraduzione("upload", s_Lingua)

        btLogin.ToolTipText = CercaTraduzione("setting", s_Lingua)

        TsMenuRemote_Home.Text = CercaTraduzione("home", s_Lingua)
        TsMenuRemote_Home.ToolTipText = CercaTraduzione("home", s_Lingua)
        TsMenuRemote_CartellaSuperiore.ToolTipText = CercaTraduzione("cartellasuperiore", s_Lingua)
        TsMenuRemote_CreaCartella.ToolTipText = CercaTraduzione("creacartella", s_Lingua)
        TsMenuRemote_Elimina.ToolTipText = CercaTraduzione("cancellafile", s_Lingua)
        TsMenuRemote_Refresh.ToolTipText = CercaTraduzione("refresh", s_Lingua)
        TsMenuRemote_Rinomina.ToolTipText = CercaTraduzione("rinominafile", s_Lingua)
        TsMenuRemote_Search.ToolTipText = CercaTraduzione("cerca", s_Lingua)
        TsMenuRemote_Download.Text = CercaTraduzione("download", s_Lingua)
        TsMenuRemote_Download.ToolTipText = CercaTraduzione("download", s_Lingua)

        tsmLOCAL_AggiungiDirectory.Text = CercaTraduzione("creacartella", s_Lingua)
        tsmLOCAL_CancellaFile.Text = CercaTraduzione("cancellafile", s_Lingua)
        tsmLOCAL_RinominaFile.Text = CercaTraduzione("rinominafile", s_Lingua)
        tsmLOCAL_ModificaFile.Text = CercaTraduzione("modificafile", s_Lingua)
        tsmLOCAL_Upload.Text = CercaTraduzione("upload", s_Lingua)
        tsmLOCAL_Refresh.Text = CercaTraduzione("refresh", s_Lingua)
        tsmLOCAL_AttributiFile.Text = CercaTraduzione("attributifile", s_Lingua)

        tsmREMOTE_AggiungiDirectory.Text = CercaTraduzione("aggiungidirectory", s_Lingua)
        tsmREMOTE_CancellaFile.Text = CercaTraduzione("cancellafile", s_Lingua)
        tsmREMOTE_RinominaFile.Text = CercaTraduzione("rinominafile", s_Lingua)
        tsmREMOTE_ModificaFile.Text = CercaTraduzione("modificafile", s_Lingua)
        tsmREMOTE_Download.Text = CercaTraduzione("download", s_Lingua)
        tsmREMOTE_Refresh.Text = CercaTraduzione("refresh", s_Lingua)
        tsmREMOTE_AttributiFile.Text = CercaTraduzione("attributifile", s_Lingua)

        'INTESTAZIONE AREA FILE LOCALE
        NomeFileLocal.Text = CercaTraduzione("nomefile", s_Lingua)
        DataFileLocal.Text = CercaTraduzione("datafile", s_Lingua)
        SizeFileLocal.Text = CercaTraduzione("sizefile", s_Lingua)

        'INTESTAZIONE AREA FILE REMOTO
        NomeFileRemote.Text = CercaTraduzione("nomefile", s_Lingua)
        PermessiFileRemote.Text = CercaTraduzione("attributifile", s_Lingua)
        DataFileRemote.Text = CercaTraduzione("datafile", s_Lingua)
        SizeFileRemote.Text = CercaTraduzione("sizefile", s_Lingua)

        ' These message texts are stored rather than shown, and later dialogs read them;
        ' EliminaFileREMOTE, for example, uses msg055 for its confirmation.
        msg055 = CercaTraduzione("msg055", s_Lingua)
        msg056 = CercaTraduzione("msg056", s_Lingua)
        msg057 = CercaTraduzione("msg057", s_Lingua)
        lblTesto.Text = CercaTraduzione("editorftp", s_Lingua)
    End Sub

    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    ' Impedice che il server FTP cada durante i trasferimenti o le navigazioni
    '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub keeplive_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmKeepLive.Tick
        ' Runs on each tick of tmKeepLive, so how often the server is contacted depends on that
        ' timer's interval.
        client.ftpKeepLive()
    End Sub
End Class

''' <summary>
''' Record associato ad ogni riga del listbox listato in maschera
''' </summary>
Public Class rec_buffer
    ''' <summary>
    ''' DirFile and PathFile are separate string fields, and TipoFile is a plain Integer rather than
    ''' the TipoFile enum.
    ''' </summary>
    Property DirFile As String
    Property TipoFile As Integer
    Property NomeFile As String
    Property PathFile As String
End Class
''' <summary>
''' Record associato ad ogni riga del listbox listato in maschera
''' </summary>
Public Class rec_setting
    ''' <summary>
    ''' Holds one connection profile. Port is kept as text, so any conversion to a number happens
    ''' where the record is used.
    ''' </summary>
    Property profilo As String
    Property IP As String
    Property User As String
    Property Password As String
    Property Port As String
End Class
