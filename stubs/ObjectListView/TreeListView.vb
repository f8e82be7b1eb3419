' A small stand-in for the ObjectListView library, written from this program's use of it:
' a list of root models whose rows open to show their children (from ChildrenGetter),
' indented under the parent, with a glyph to open or close them.
Namespace BrightIdeasSoftware

    Public Class TreeListView
        Inherits ObjectListView

        Public Delegate Function CanExpandGetterDelegate(model As Object) As Boolean
        Public Delegate Function ChildrenGetterDelegate(model As Object) As IEnumerable

        Public Property CanExpandGetter As CanExpandGetterDelegate
        Public Property ChildrenGetter As ChildrenGetterDelegate

        Private ReadOnly expanded As New HashSet(Of Object)(RefComparer.Instance)
        Private ReadOnly children As New Dictionary(Of Object, ArrayList)(RefComparer.Instance)
        Private ReadOnly levels As New Dictionary(Of Object, Integer)(RefComparer.Instance)
        Private Const Indent As String = "    "
        Private Const Opened As String = ChrW(&H25BE) & " ", Closed As String = ChrW(&H25B8) & " ", Leaf As String = "   "

        Public Property Roots As IEnumerable
            Get
                Return Objects
            End Get
            Set(value As IEnumerable)
                SetObjects(value)
            End Set
        End Property

        Public Overrides Sub SetObjects(collection As IEnumerable)
            expanded.Clear()
            children.Clear()
            MyBase.SetObjects(collection)
        End Sub

        Private Function CanExpand(model As Object) As Boolean
            Return model IsNot Nothing AndAlso CanExpandGetter IsNot Nothing AndAlso CanExpandGetter.Invoke(model)
        End Function

        Private Function IsExpanded(model As Object) As Boolean
            Return model IsNot Nothing AndAlso expanded.Contains(model)
        End Function

        ''' <summary>
        ''' This stub raises no Expanding or Expanded events, unlike the real TreeListView.
        ''' </summary>
        Public Sub Expand(model As Object)
            If Not CanExpand(model) OrElse Not expanded.Add(model) Then Return
            BuildList(True)
        End Sub

        ''' <summary>Closes the row; its children are asked for again when it is opened again.</summary>
        Public Sub Collapse(model As Object)
            If model Is Nothing OrElse Not expanded.Remove(model) Then Return
            children.Remove(model)
            BuildList(True)
        End Sub

        Private Sub ToggleExpansion(model As Object)
            If IsExpanded(model) Then Collapse(model) Else Expand(model)
        End Sub

        ''' <summary>The shown roots, each followed by the rows of its open descendants.</summary>
        Protected Overrides Function GetDisplayModels() As IList
            Dim rows As New List(Of Object)
            levels.Clear()
            For Each root In MyBase.GetDisplayModels()
                AddBranch(rows, root, 0)
            Next
            Return rows
        End Function

        Private Sub AddBranch(rows As List(Of Object), model As Object, level As Integer)
            rows.Add(model)
            levels(model) = level
            If Not expanded.Contains(model) Then Return
            Dim kids As ArrayList = Nothing
            If Not children.TryGetValue(model, kids) Then
                kids = New ArrayList
                Dim found = If(ChildrenGetter Is Nothing, Nothing, ChildrenGetter.Invoke(model))
                If found IsNot Nothing Then
                    For Each c In found
                        kids.Add(c)
                    Next
                End If
                children(model) = kids
            End If
            For Each c In kids
                If Not levels.ContainsKey(c) Then AddBranch(rows, c, level + 1)
            Next
        End Sub

        Private Function Prefix(model As Object) As String
            Dim level = 0
            levels.TryGetValue(model, level)
            Dim glyph = If(CanExpand(model), If(expanded.Contains(model), Opened, Closed), Leaf)
            Return String.Concat(Enumerable.Repeat(Indent, level)) & glyph
        End Function

        ''' <summary>
        ''' This stub shows the indent and the open or closed glyph by putting spaces and arrow
        ''' characters in front of the first column's text, so that text differs from the model's
        ''' value; the real TreeListView leaves the text alone and draws the indent and glyph with
        ''' its tree renderer.
        ''' </summary>
        Protected Overrides Function CellText(columnIndex As Integer, model As Object) As String
            Dim text = MyBase.CellText(columnIndex, model)
            Return If(columnIndex = 0, Prefix(model) & text, text)
        End Function

        ''' <summary>A click on the indent and glyph in front of the first cell opens or closes the row.</summary>
        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim item = GetItem(RowIndexAt(e.Y))
            If item Is Nothing OrElse e.Button <> MouseButtons.Left OrElse ColumnIndexAt(item, e.X) <> 0 Then Return
            Dim imageWidth = If(SmallImageList IsNot Nothing AndAlso (item.ImageIndex >= 0 OrElse item.ImageKey <> ""), SmallImageList.ImageSize.Width + 4, 0)
            Dim glyphEnd = CellBounds(item, 0).Left + imageWidth + TextRenderer.MeasureText(Prefix(item.RowObject), item.Font).Width
            If e.X <= glyphEnd Then ToggleExpansion(item.RowObject)
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            ToggleExpansion(SelectedObject)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Right Then Expand(SelectedObject)
            If e.KeyCode = Keys.Left Then Collapse(SelectedObject)
        End Sub
    End Class

End Namespace
