' Builds the form with language and fonts applied to it and its two context menus, and on load
' fills the tree through CaricaRoot, then shows tb_buff in ObjectListView1, always grouped by
' OlvGroup and editable with a single click. Right-clicking a tree cell picks the context menu
' from the node type.
Partial Public Class frmModifcaSatellite
    Inherits System.Windows.Forms.Form

#Region "inizializzazione"
    Dim des_Gruppo(4) As String
    Dim TipoOperazione As Integer = 0
    Private flag_modificato As Boolean = False

    Public Sub New()
        InitializeComponent()
        ImpostaLingua()
        Modulo_Generico.ImpostaFont(Me)
        Modulo_Generico.ImpostaFont(cmsMenuSatellite)
        Modulo_Generico.ImpostaFont(cmsMenuTP)
    End Sub

#Region "Form load"

    Private Sub frmModifcaSatellite_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim scelta() As String = {"E", "W"}

        CaricaRoot()

        ObjectListView1.ShowGroups = True
        ' With no primary sort order and group items not sorted by the primary column, rows are
        ' left unsorted within each group.
        ObjectListView1.PrimarySortOrder = SortOrder.None
        ObjectListView1.SortGroupItemsByPrimaryColumn = False
        ' Entries of tb_buff whose Abiltato is False are shown disabled.
        ObjectListView1.DisableObjects(tb_buff?.Where(Function(tb1 As Buff) (Not tb1.Abiltato)))
        ObjectListView1.AlwaysGroupByColumn = OlvGroup
        OlvGroup.GroupFormatter = AddressOf olvGroupFormatterDelegate
        ObjectListView1.CellEditActivation = BrightIdeasSoftware.ObjectListView.CellEditActivateMode.SingleClick
        ObjectListView1.SetObjects(tb_buff)
        ObjectListView1.Refresh()

    End Sub
#End Region

#Region "Bottone Chiudi"
    Private Sub btChiudi_Click(sender As Object, e As EventArgs) Handles btChiudi.Click
        Me.Cursor = Cursors.Default
        Me.Tag = "OFF"
        Me.Dispose()
    End Sub
#End Region

#End Region
#Region "gestione menu contestuale"
    Private Sub TreeListView1_CellRightClick(sender As Object, e As BrightIdeasSoftware.CellRightClickEventArgs) Handles TreeListView1.CellRightClick
        ' The two checks are independent, so any typenode other than "root" or "tp" leaves
        ' e.MenuStrip as it was.
        If e.Model.typenode = "root" Then e.MenuStrip = Me.cmsMenuSatellite
        If e.Model.typenode = "tp" Then e.MenuStrip = Me.cmsMenuTP
    End Sub
#End Region
End Class
