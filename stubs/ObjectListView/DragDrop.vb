' A small stand-in for the ObjectListView library, written from this program's use of it:
' dragging the selected models out of a list, and accepting models dropped on a list
' (ModelCanDrop while dragging, ModelDropped and Dropped on drop, reordering by default).
Namespace BrightIdeasSoftware

    Public Interface IDragSource
        Function StartDrag(olv As ObjectListView, button As MouseButtons, item As OLVListItem) As Object
        Function GetAllowedEffects(dragObject As Object) As DragDropEffects
        Sub EndDrag(dragObject As Object, effect As DragDropEffects)
    End Interface

    Public Interface IDropSink
        Property ListView As ObjectListView
        Sub Enter(args As DragEventArgs)
        Sub Over(args As DragEventArgs)
        Sub Drop(args As DragEventArgs)
        Sub Leave()
    End Interface

    ''' <summary>What a drag from a list carries: the list and its selected models.</summary>
    Friend Class OLVDataObject
        Inherits DataObject

        Public Sub New(olv As ObjectListView, models As IList)
            ListView = olv
            ModelObjects = models
            SetData(GetType(OLVDataObject), Me)
            ' Each model goes out as one text line taken from the first column only. The library's
            ' data object carries every column, as tab-separated text and as HTML.
            Dim text = String.Join(vbCrLf, models.Cast(Of Object)().Select(Function(m) olv.RowText(m)))
            SetText(If(text = "", " ", text))
        End Sub

        Public ReadOnly Property ListView As ObjectListView
        Public ReadOnly Property ModelObjects As IList
    End Class

    Public Class SimpleDragSource
        Implements IDragSource

        Public Function StartDrag(olv As ObjectListView, button As MouseButtons, item As OLVListItem) As Object Implements IDragSource.StartDrag
            If button <> MouseButtons.Left Then Return Nothing
            Dim models = olv.SelectedObjects
            If models.Count = 0 Then Return Nothing
            Return New OLVDataObject(olv, models)
        End Function

        Public Function GetAllowedEffects(dragObject As Object) As DragDropEffects Implements IDragSource.GetAllowedEffects
            Return DragDropEffects.All Or DragDropEffects.Link
        End Function

        Public Sub EndDrag(dragObject As Object, effect As DragDropEffects) Implements IDragSource.EndDrag
        End Sub
    End Class

    Public Class BillboardOverlay
        Friend Property Text As String
        Public Property BorderWidth As Single
        Public Property TextColor As Color = Color.Black
        Public Property BackColor As Color = Color.LightYellow
        Public Property BorderColor As Color = Color.Black
    End Class

    Public Class SimpleDropSink
        Implements IDropSink

        Public Property ListView As ObjectListView Implements IDropSink.ListView
        Public Property AcceptExternal As Boolean = True
        Public Property CanDropBetween As Boolean
        Public Property CanDropOnItem As Boolean = True
        Public Property CanDropOnBackground As Boolean
        Public Property UseDefaultCursors As Boolean = True
        ''' <summary>
        ''' FeedbackColor is only stored here and nothing draws a drop-target mark. The library's
        ''' sink paints its drop feedback in this colour.
        ''' </summary>
        Public Property FeedbackColor As Color = Color.FromArgb(180, Color.MediumBlue)
        Public Property Billboard As New BillboardOverlay

        Private tip As ToolTip

        Public Sub Enter(args As DragEventArgs) Implements IDropSink.Enter
            Over(args)
        End Sub

        Public Sub Over(args As DragEventArgs) Implements IDropSink.Over
            Dim e = Evaluate(args)
            args.Effect = If(e Is Nothing, DragDropEffects.None, e.Effect)
            ShowMessage(If(e Is Nothing, Nothing, e.InfoMessage))
        End Sub

        Public Sub Drop(args As DragEventArgs) Implements IDropSink.Drop
            ShowMessage(Nothing)
            Dim e = Evaluate(args)
            If e Is Nothing OrElse e.Effect = DragDropEffects.None Then
                args.Effect = DragDropEffects.None
                Return
            End If
            args.Effect = e.Effect
            e.Handled = False
            ListView.RaiseModelDropped(e)
            If Not e.Handled Then OnModelDropped(e)
            e.Handled = False
            ListView.RaiseDropped(e)
        End Sub

        Public Sub Leave() Implements IDropSink.Leave
            ShowMessage(Nothing)
        End Sub

        ''' <summary>Called when no ModelDropped handler took the drop.</summary>
        Protected Overridable Sub OnModelDropped(e As ModelDropEventArgs)
        End Sub

        ''' <summary>
        ''' Works out where the models would land and asks ModelCanDrop. Nothing means the data
        ''' are not models from a list this sink accepts, or the place is not a drop target.
        ''' </summary>
        Private Function Evaluate(args As DragEventArgs) As ModelDropEventArgs
            Dim data = TryCast(args.Data.GetData(GetType(OLVDataObject)), OLVDataObject)
            If data Is Nothing OrElse ListView Is Nothing Then Return Nothing
            If data.ListView IsNot ListView AndAlso Not AcceptExternal Then Return Nothing
            Dim pt = ListView.PointToClient(New Point(args.X, args.Y))
            Dim index = ListView.RowIndexAt(pt.Y)
            Dim where As DropTargetLocation
            If index < 0 Then
                If Not CanDropOnBackground Then Return Nothing
                where = DropTargetLocation.Background
            Else
                Dim r = ListView.Items(index).Bounds
                Dim part = (pt.Y - r.Top) / Math.Max(1, r.Height)
                If CanDropBetween AndAlso CanDropOnItem Then
                    where = If(part < 0.25, DropTargetLocation.AboveItem, If(part > 0.75, DropTargetLocation.BelowItem, DropTargetLocation.Item))
                ElseIf CanDropBetween Then
                    where = If(part < 0.5, DropTargetLocation.AboveItem, DropTargetLocation.BelowItem)
                ElseIf CanDropOnItem Then
                    where = DropTargetLocation.Item
                Else
                    Return Nothing
                End If
            End If
            Dim e As New ModelDropEventArgs With {
                .SourceListView = data.ListView, .SourceModels = data.ModelObjects,
                .DropTargetIndex = index, .DropTargetLocation = where,
                .Effect = If(data.ListView Is ListView, DragDropEffects.Move, DragDropEffects.Copy)}
            If index >= 0 Then
                e.DropTargetItem = ListView.GetItem(index)
                e.TargetModel = e.DropTargetItem.RowObject
            End If
            e.Effect = e.Effect And args.AllowedEffect
            ListView.RaiseModelCanDrop(e)
            Return e
        End Function

        ''' <summary>Shows the InfoMessage of ModelCanDrop near the pointer in the Billboard colours.</summary>
        Private Sub ShowMessage(text As String)
            If String.IsNullOrWhiteSpace(text) Then
                Billboard.Text = Nothing
                If tip IsNot Nothing Then tip.Hide(ListView)
                Return
            End If
            If Billboard.Text = text Then Return
            Billboard.Text = text
            If tip Is Nothing Then tip = New ToolTip
            tip.BackColor = Billboard.BackColor
            tip.ForeColor = Billboard.TextColor
            ' The message appears in a plain ToolTip beside the pointer. The library instead
            ' paints its BillboardOverlay over the list, so BorderWidth and BorderColor have no
            ' effect here.
            tip.Show(text.Trim(), ListView, ListView.PointToClient(Cursor.Position) + New Size(16, 16))
        End Sub
    End Class

    ''' <summary>A drop sink that, unless a handler took the drop, puts the models at the drop place.</summary>
    Public Class RearrangingDropSink
        Inherits SimpleDropSink

        Public Sub New()
            CanDropBetween = True
            CanDropOnItem = False
        End Sub

        Protected Overrides Sub OnModelDropped(e As ModelDropEventArgs)
            Dim index As Integer
            Select Case e.DropTargetLocation
                Case DropTargetLocation.AboveItem : index = e.DropTargetIndex
                Case DropTargetLocation.BelowItem : index = e.DropTargetIndex + 1
                Case DropTargetLocation.Background : index = ListView.Items.Count
                Case Else : Return
            End Select
            If e.SourceListView Is ListView Then
                ListView.MoveObjects(index, e.SourceModels)
            Else
                ListView.InsertObjects(index, e.SourceModels)
                If e.Effect = DragDropEffects.Move Then e.SourceListView.RemoveObjects(e.SourceModels)
            End If
            ListView.SelectedObjects = e.SourceModels
        End Sub
    End Class

End Namespace
