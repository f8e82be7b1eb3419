Imports System.IO

''' <summary>
''' Strumenti > Struttura dati (frmTabelle, whose menu button is hidden at the start: opened from
''' code): the tables in its grids; from it Form2 copies the Enigma2 picons of the channels to the
''' Spark names, and Form3 reads and writes a lamedb5.
''' </summary>
<Collection("Programma")>
Public Class StrutturaDatiTests

    ''' <summary>
    ''' Answers Mono's own dialogs as a user would: the folder browser (the Shell.Application
    ''' stand-in's) walks My Computer to the next folder given; the file dialogs take the next file
    ''' name; a message box is closed.
    ''' </summary>
    Private Class DialoghiDiSistema
        Implements IDisposable

        ''' <summary>
        ''' A WinForms timer ticks on the UI thread even while a modal dialog's loop runs. Polling
        ''' every 50 ms, it can therefore find and answer the dialogs that the code under test
        ''' opens.
        ''' </summary>
        Private WithEvents timer As New Timer With {.Interval = 50}
        ''' <summary>
        ''' Paths are used in order, one for each folder browser or file dialog. If a dialog appears
        ''' while the queue is empty, Dequeue throws InvalidOperationException.
        ''' </summary>
        Public ReadOnly Percorsi As New Queue(Of String)
        ''' <summary>
        ''' Counts the message boxes closed. A test compares it after its dialogs are done.
        ''' </summary>
        Public Messaggi As Integer

        Public Sub New()
            timer.Start()
        End Sub

        Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
            ' Only the framework's own dialogs are handled, never the program's forms, and only
            ' the first visible one on each tick.
            Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso x.GetType.Namespace = "System.Windows.Forms")
            If f Is Nothing Then Return
            Dim bottoni = f.Controls.OfType(Of Button).ToList
            Dim albero = f.Controls.OfType(Of TreeView).FirstOrDefault
            ' The kind of dialog is told by its controls: a TreeView means a folder browser, a
            ' ComboBox means a file dialog, and anything else is treated as a message box.
            If albero IsNot Nothing Then
                ' The walk goes through the My Computer node, then its "/" node, then one child
                ' per path segment, expanding each node first so its children exist. For example,
                ' "/tmp/a/picon-e2" walks "tmp", "a", "picon-e2". First throws if a segment is not
                ' found.
                Dim nodo = albero.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) CStr(n.Tag) = "MyComputer://")
                nodo.Expand()
                nodo = nodo.Nodes.Cast(Of TreeNode).First(Function(n) CStr(n.Tag) = "/")
                For Each parte In Percorsi.Dequeue.Split({"/"c}, StringSplitOptions.RemoveEmptyEntries)
                    nodo.Expand()
                    nodo = nodo.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = parte)
                Next
                albero.SelectedNode = nodo
                bottoni.First(Function(b) b.Text = "OK").PerformClick()
            ElseIf f.Controls.OfType(Of ComboBox).Any Then
                ' The editable combo is the file name box. The path is typed there, and then
                ' whichever of Open or Save the dialog has is pressed.
                f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = Percorsi.Dequeue
                bottoni.First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
            Else
                Messaggi += 1
                f.Close()
            End If
        End Sub

        ''' <summary>
        ''' Stopping the timer here means no dialog opened afterwards is answered.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            timer.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' The folder sits beside DataDir and is deleted and created again, so each run starts with no
    ''' files left from an earlier one.
    ''' </summary>
    Private Shared Function Cartella(nome As String) As String
        Dim c = Path.GetFullPath(Path.Combine(StandIns.DataDir, "..", nome))
        If Directory.Exists(c) Then Directory.Delete(c, True)
        Directory.CreateDirectory(c)
        Return c
    End Function

    <Fact>
    Public Sub TablesAndPiconsCopiedToSparkNames()
        AvviaConCampione()
        Dim e2 = Cartella("picon-e2"), spark = Cartella("picon-spark")
        ' The images are blank 8x8 PNGs, because the checks below look only at file names and
        ' paths.
        For Each picon In {"1_0_1_D49_1388_13E_820000_0_0_0", "1_0_19_2B66_441_1_C00000_0_0_0"}
            Using b As New Bitmap(8, 8)
                b.Save(Path.Combine(e2, picon & ".png"), Imaging.ImageFormat.Png)
            End Using
        Next
        Dim canali As Integer, righe As New List(Of String)
        ' The first folder is the one Button1 reads the picons from, as the Rai 1 row checked
        ' below shows. The second folder is taken by the next browser that opens.
        Using d As New Dialogs, s As New DialoghiDiSistema
            s.Percorsi.Enqueue(e2)
            s.Percorsi.Enqueue(spark)
            ' The clicks are posted so they run once Form2 is up and its message loop is pumping,
            ' which lets the timer in DialoghiDiSistema answer the folder browsers they open.
            d.Answer(Of Form2)(Sub(p) p.BeginInvoke(
                Sub()
                    p.Button1.PerformClick()
                    ' Each row gives its text plus its sixth column, which for Rai 1 holds the
                    ' path of its picon in e2.
                    righe.AddRange(From i As ListViewItem In p.OlvListaCanaliPicon.Items Select i.Text & " " & i.SubItems(5).Text)
                    p.Button3.PerformClick()
                    p.Button2.PerformClick()
                    p.Close()
                End Sub))
            ' Button2 is the only button pressed on frmTabelle, and it brings up Form2, which the
            ' callback above answers.
            d.Answer(Of frmTabelle)(Sub(t) t.BeginInvoke(
                Sub()
                    canali = t.DataGridView7.Rows.Count
                    t.Button2.PerformClick()
                    t.Close()
                End Sub))
            Using t As New frmTabelle
                t.ShowDialog()
            End Using
            ' Its closing MsgBox.
            Assert.Equal(1, s.Messaggi)
        End Using
        ' All 6 channels appear in the grid and in the picon list, but only the 2 that have a
        ' picon get a file in spark, under the names listed.
        Assert.Equal(6, canali)
        Assert.Contains("Rai 1 " & Path.Combine(e2, "1_0_1_D49_1388_13E_820000_0_0_0.png"), righe)
        Assert.Equal(6, righe.Count)
        Assert.Equal({"0_0_0_82_2AF0_1_D49.png", "0_0_0_C0_2CE6_0_2B66.png"},
                     Directory.GetFiles(spark).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(n) n))
    End Sub

    <Fact>
    Public Sub Lamedb5ReadAndWrittenAgain()
        Dim principale = Programma.Principale
        ' The buffer tables are emptied first, so the counts checked below come from this reading
        ' alone.
        PulisciTabelleBuffer()
        ' The sample with a cable transponder after its three others, read twice as a user pressing
        ' the read button again.
        Dim linee = File.ReadAllLines(Path.Combine(StandIns.DataDir, "receiver", "ftp", "etc", "enigma2", "lamedb5")).ToList
        linee.Insert(6, "t:ffff0000:0001:0002,c:346000:6900000:2:3:5:0:1")
        Dim campione = Path.Combine(Cartella("lamedb5-letto"), "lamedb5")
        File.WriteAllLines(campione, linee)
        Dim scritto = Path.Combine(Cartella("lamedb5-scritto"), "lamedb5")
        Dim letto As String = Nothing
        Using d As New Dialogs, s As New DialoghiDiSistema
            s.Percorsi.Enqueue(campione)
            ' There are three dialogs in order: two open dialogs for the two presses of Button1,
            ' both on the same file, then the save dialog of Button2.
            s.Percorsi.Enqueue(campione)
            s.Percorsi.Enqueue(scritto)
            d.Answer(Of Form3)(Sub(p) p.BeginInvoke(
                Sub()
                    p.Button1.PerformClick()
                    p.Button1.PerformClick()
                    letto = p.Label1.Text
                    p.Button2.PerformClick()
                    p.Close()
                End Sub))
            d.Answer(Of frmTabelle)(Sub(t) t.BeginInvoke(
                Sub()
                    ' Button3 is the only button pressed on frmTabelle, and it brings up Form3,
                    ' which the callback above answers.
                    t.Button3.PerformClick()
                    t.Close()
                End Sub))
            Using t As New frmTabelle
                t.ShowDialog()
            End Using
        End Using
        Assert.Equal("Lettura effettuata", letto)
        ' The counts are 4 transponders (the three plus the cable one) and 6 services even after
        ' two reads, so reading again adds no duplicates.
        Assert.Equal(4, w_tb_E2_Trasponder.Count)
        Assert.Equal(6, w_tb_E2_Service.Count)
        ' Every transponder and service line comes back as it was read.
        Dim righe = Function(p As String) File.ReadAllLines(p).Where(Function(l) l.StartsWith("t:") OrElse l.StartsWith("s:")).ToList
        Assert.Equal(righe(campione), righe(scritto))
    End Sub

End Class
