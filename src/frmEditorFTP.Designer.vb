Partial Class frmEditorFTP
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblTesto As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStrip_Profilo As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cbProfili As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents btLogin As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip_Host As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtHost As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStrip_User As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtUser As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStrip_Password As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtPassword As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStrip_port As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtPort As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tbConnect As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TsMenuLocal As System.Windows.Forms.ToolStrip
    Friend WithEvents TsMenuLocal_Home As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsMenuLocal_CartellaSuperiore As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsMenuLocal_CreaCartella As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsMenuLocal_Elimina As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsMenuLocal_Rinomina As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsMenuLocal_Upload As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsMenuLocal_Refresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents olvLOCAL As BrightIdeasSoftware.ObjectListView
    Friend WithEvents NomeFileLocal As BrightIdeasSoftware.OLVColumn
    Friend WithEvents TipoFileLocal As BrightIdeasSoftware.OLVColumn
    Friend WithEvents DataFileLocal As BrightIdeasSoftware.OLVColumn
    Friend WithEvents SizeFileLocal As BrightIdeasSoftware.OLVColumn
    Friend WithEvents txtInfoLocal As System.Windows.Forms.TextBox
    Friend WithEvents lvDrive As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TsMenuRemote As System.Windows.Forms.ToolStrip
    Friend WithEvents TsMenuRemote_Home As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsMenuRemote_CartellaSuperiore As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsMenuRemote_CreaCartella As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsMenuRemote_Elimina As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsMenuRemote_Rinomina As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsMenuRemote_Download As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsMenuRemote_Refresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsMenuRemote_Search As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbLog As System.Windows.Forms.ListBox

End Class
