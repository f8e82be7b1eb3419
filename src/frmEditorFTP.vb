' Partial definition of the FTP editor form, holding its list-view columns, context menus,
' background workers and a keep-alive timer, plus the connection details used to reach a server.
' Selecting a profile copies that entry of tb_Setting into the text boxes and the public Host,
' User, Password and Port fields, and reads the proxy and editor path from the current user's
' registry. Loading the form disables the remote context menu and calls CaricaDrive and then
' CaricaProfili; closing the login dialog calls CaricaProfili again.
Imports System.ComponentModel
Imports BrightIdeasSoftware

Partial Public Class frmEditorFTP
    Inherits System.Windows.Forms.Form

    Friend WithEvents olvREMOTE As BrightIdeasSoftware.ObjectListView
    Friend WithEvents NomeFileRemote As BrightIdeasSoftware.OLVColumn
    Friend WithEvents DataFileRemote As BrightIdeasSoftware.OLVColumn
    Friend WithEvents SizeFileRemote As BrightIdeasSoftware.OLVColumn
    Friend WithEvents PermessiFileRemote As BrightIdeasSoftware.OLVColumn
    Friend WithEvents txtInfoRemote As System.Windows.Forms.TextBox
    Friend WithEvents iIconList As System.Windows.Forms.ImageList
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmLOCAL_AggiungiDirectory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmLOCAL_CancellaFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmLOCAL_RinominaFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmLOCAL_ModificaFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmLOCAL_Upload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmLOCAL_Refresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmLOCAL_AttributiFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmREMOTE_AggiungiDirectory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmREMOTE_CancellaFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmREMOTE_RinominaFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmREMOTE_ModificaFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmREMOTE_Download As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmREMOTE_Refresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmREMOTE_AttributiFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bwConnessione As System.ComponentModel.BackgroundWorker
    Friend WithEvents bt_Close As System.Windows.Forms.Button
    Friend WithEvents bt_min As System.Windows.Forms.Button
    Friend WithEvents bt_max As System.Windows.Forms.Button
    Friend WithEvents bwCancellazione As System.ComponentModel.BackgroundWorker
    Friend WithEvents tmKeepLive As System.Windows.Forms.Timer

    Dim path_corrente As String = ""

    Dim trad_disconnetti As String = ""
    Dim trad_connetti As String = ""

    ''' <summary>
    ''' Sets the language before any fonts, then applies ImpostaFont to the form itself and
    ''' separately to the context menus, toolbars and local list view.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ImpostaLingua()
        Modulo_Generico.ImpostaFont(Me)
        Modulo_Generico.ImpostaFont(Me.ContextMenuStrip1)
        Modulo_Generico.ImpostaFont(Me.ContextMenuStrip2)
        Modulo_Generico.ImpostaFont(Me.TsMenuLocal)
        Modulo_Generico.ImpostaFont(Me.TsMenuRemote)
        Modulo_Generico.ImpostaFont(Me.olvLOCAL)

    End Sub

    Public Host As String = ""
    Public User As String = ""
    Public Password As String = ""
    Public Port As Integer = 0

    Public hostProxy As String = ""
    Public UserProxy As String = ""
    Public PasswordProxy As String = ""

    Public pathEditor As String = ""


    ''' <summary>
    ''' Declared WithEvents, so handlers for this FTP_WinInet instance can be attached with Handles
    ''' clauses; the instance is created together with the form.
    ''' </summary>
    Private WithEvents client As New FTP_WinInet
    Public rec_progress As New info_progress

    Dim LastDirectory As String = ""

    ''' <summary>
    ''' Indexed by position in cbProfili_SelectedIndexChanged, so its order has to match the items
    ''' in cbProfili.
    ''' </summary>
    Public tb_Buffer As New List(Of directoryWIN_FTP)
    Public tb_Setting As New List(Of rec_setting)

    ''' <summary>
    ''' Opened once for each form instance, with write access; OpenSubKey returns Nothing if the key
    ''' does not exist, and later GetValue calls on it would then fail.
    ''' </summary>
    Dim regKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("eSettings+", True)


    ''' <summary>
    ''' ShowDialog blocks until the login dialog closes, so CaricaProfili runs only after the dialog
    ''' has been closed and disposed.
    ''' </summary>
    Private Sub btLogin_Click(sender As Object, e As EventArgs) Handles btLogin.Click
        Dim x As New frmEditorFTP_Login
        x.ShowDialog()
        x.Dispose()
        CaricaProfili()

    End Sub



    Private Sub cbProfili_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbProfili.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected, and tb_Setting(-1) throws, so this handler
        ' needs a real selection.
        Dim index As Integer = cbProfili.SelectedIndex
        Me.txtHost.Text = tb_Setting(index).IP
        Me.txtUser.Text = tb_Setting(index).User
        Me.txtPassword.Text = tb_Setting(index).Password
        Me.txtPort.Text = tb_Setting(index).Port

        Host = tb_Setting(index).IP
        User = tb_Setting(index).User
        Password = tb_Setting(index).Password
        ' CInt throws if the stored port cannot be converted to an integer.
        Port = CInt(tb_Setting(index).Port)


        ' Each GetValue returns Nothing for a missing value, and ToString on it throws, so all of
        ' these registry values must exist. For example, url "proxy" and port "8080" give
        ' "proxy:8080".
        hostProxy = regKey.GetValue("FTP_urlProxy").ToString & ":" & regKey.GetValue("FTP_portProxy").ToString
        ' When both parts are empty the join is just ":", which is turned back into an empty
        ' string; if only one part is empty, as in ":8080", the value is kept.
        hostProxy = CStr(IIf(hostProxy = ":", "", hostProxy))
        UserProxy = regKey.GetValue("FTP_userProxy").ToString
        PasswordProxy = regKey.GetValue("FTP_passwordProxy").ToString

        pathEditor = regKey.GetValue("FTP_pathEditor").ToString

    End Sub


    Private Sub frmEditorFTP_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.ContextMenuStrip2.Enabled = False
        CaricaDrive()
        CaricaProfili()

    End Sub


End Class
