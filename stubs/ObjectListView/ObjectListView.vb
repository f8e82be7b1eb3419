' A small stand-in for the ObjectListView library, written from this program's use of it:
' a ListView that shows model objects as rows (one OLVColumn per cell value), sorts by a
' clicked column, groups, filters, edits cells in place, drags and drops models, and raises
' the events the program handles (FormatRow, CellEditStarting/Finishing, ModelCanDrop, ...).
Imports System.ComponentModel
Imports System.Runtime.CompilerServices

Namespace BrightIdeasSoftware

    Public Class ObjectListView
        Inherits ListView
        Implements ISupportInitialize

        Public Enum CellEditActivateMode
            None = 0
            SingleClick = 1
            DoubleClick = 2
            F2Only = 3
            SingleClickAlways = 4
        End Enum

        Public Event FormatRow As EventHandler(Of FormatRowEventArgs)
        Public Event BeforeCreatingGroups As EventHandler(Of CreateGroupsEventArgs)
        Public Event CellEditStarting As EventHandler(Of CellEditEventArgs)
        Public Event CellEditFinishing As EventHandler(Of CellEditEventArgs)
        Public Event ModelCanDrop As EventHandler(Of ModelDropEventArgs)
        Public Event ModelDropped As EventHandler(Of ModelDropEventArgs)
        Public Event Dropped As EventHandler(Of OlvDropEventArgs)
        Public Event CellRightClick As EventHandler(Of CellRightClickEventArgs)
        Public Event CellToolTipShowing As EventHandler(Of ToolTipShowingEventArgs)

        Private ReadOnly models As New ArrayList
        Private ReadOnly disabled As New HashSet(Of Object)(RefComparer.Instance)
        Private ReadOnly checkedModels As New HashSet(Of Object)(RefComparer.Instance)
        Private modelFilterValue, additionalFilterValue As IModelFilter
        Private dragSourceValue As IDragSource
        Private dropSinkValue As IDropSink
        Private editArgs As CellEditEventArgs
        Private finishingEdit As Boolean
        Private tipRow As Integer = -1, tipColumn As Integer = -1
        Private tipTimer As Timer
        Private cellTip As ToolTipControl
        ' The image list made for the Images an ImageGetter returns, when the list had none.
        Private madeImages As ImageList

#Region "Plain properties"
        Public ReadOnly Property AllColumns As New List(Of OLVColumn)
        Public Property AlternateRowBackColor As Color = Color.Empty
        Public Property UseAlternatingBackColors As Boolean
        Public Property AlwaysGroupByColumn As OLVColumn
        Public Property CellEditActivation As CellEditActivateMode
        Public Property DefaultRenderer As IRenderer
        Public Property GroupImageList As ImageList
        Public Property HasCollapsibleGroups As Boolean = True
        Public Property HeaderFormatStyle As HeaderFormatStyle
        Public Property HeaderWordWrap As Boolean
        ''' <summary>
        ''' These highlight colours, and UseCustomSelectionColors, are only stored, so selected rows
        ''' keep the ListView's own colours. The library paints selected rows in them.
        ''' </summary>
        Public Property HighlightBackgroundColor As Color = Color.Empty
        Public Property HighlightForegroundColor As Color = Color.Empty
        Public Property UnfocusedHighlightBackgroundColor As Color = Color.Empty
        Public Property UnfocusedHighlightForegroundColor As Color = Color.Empty
        Public Property UseCustomSelectionColors As Boolean
        Public Property IsSearchOnSortColumn As Boolean = True
        Public Property PrimarySortColumn As OLVColumn
        Public Property PrimarySortOrder As SortOrder
        ''' <summary>
        ''' RowHeight is only stored, and rows keep the height the ListView gives them. The library
        ''' can set the row height.
        ''' </summary>
        Public Property RowHeight As Integer = -1
        Public Property ShowImagesOnSubItems As Boolean
        ''' <summary>
        ''' No sort arrow is drawn in the headers here, whatever this says. The library shows one on
        ''' the sort column.
        ''' </summary>
        Public Property ShowSortIndicators As Boolean = True
        Public Property SortGroupItemsByPrimaryColumn As Boolean = True
        Public Property UseCellFormatEvents As Boolean
        Public Property UseFilterIndicator As Boolean
        Public Property UseFiltering As Boolean

        ''' <summary>Kept only as a setting: rows are always real ListView items here.</summary>
        Public Shadows Property VirtualMode As Boolean

        ''' <summary>Kept only as a setting: the ListView draws its own rows here.</summary>
        Public Shadows Property OwnerDraw As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ApplyColumnWidths()
        End Sub
#End Region

#Region "Model objects"
        Public Property Objects As IEnumerable
            Get
                Return New ArrayList(models)
            End Get
            Set(value As IEnumerable)
                SetObjects(value)
            End Set
        End Property

        Public Overridable Sub SetObjects(collection As IEnumerable)
            models.Clear()
            If collection IsNot Nothing Then
                For Each m In collection
                    models.Add(m)
                Next
            End If
            BuildList(False)
        End Sub

        Public Sub ClearObjects()
            SetObjects(Nothing)
        End Sub

        Public Property ModelFilter As IModelFilter
            Get
                Return modelFilterValue
            End Get
            Set(value As IModelFilter)
                modelFilterValue = value
                BuildList(False)
            End Set
        End Property

        Public Property AdditionalFilter As IModelFilter
            Get
                Return additionalFilterValue
            End Get
            Set(value As IModelFilter)
                additionalFilterValue = value
                BuildList(False)
            End Set
        End Property

        ''' <summary>Inserts models before the row shown at a display index (or at the end).</summary>
        Friend Sub InsertObjects(index As Integer, newModels As IList)
            Dim at = If(index < Items.Count, IndexOfModel(GetItem(index).RowObject), models.Count)
            models.InsertRange(Math.Max(0, at), newModels)
            BuildList(True)
        End Sub

        ''' <summary>Moves models of this list so that they show before the row at a display index.</summary>
        Friend Sub MoveObjects(index As Integer, moving As IList)
            Dim movingSet = New HashSet(Of Object)(moving.Cast(Of Object)(), RefComparer.Instance)
            Dim before As Object = Nothing
            For i = Math.Max(0, index) To Items.Count - 1
                If Not movingSet.Contains(GetItem(i).RowObject) Then before = GetItem(i).RowObject : Exit For
            Next
            For Each m In moving
                models.RemoveAt(IndexOfModel(m))
            Next
            models.InsertRange(If(before Is Nothing, models.Count, IndexOfModel(before)), moving)
            PrimarySortOrder = SortOrder.None
            BuildList(True)
        End Sub

        Friend Sub RemoveObjects(gone As IList)
            For Each m In gone
                Dim i = IndexOfModel(m)
                If i >= 0 Then models.RemoveAt(i)
            Next
            BuildList(True)
        End Sub

        Private Function IndexOfModel(model As Object) As Integer
            For i = 0 To models.Count - 1
                If models(i) Is model Then Return i
            Next
            Return -1
        End Function

        Private Function PassesFilters(model As Object) As Boolean
            ' Both filters apply whether UseFiltering is set or not. The library uses ModelFilter
            ' and AdditionalFilter only while UseFiltering is true.
            Return (modelFilterValue Is Nothing OrElse modelFilterValue.Filter(model)) AndAlso
                   (additionalFilterValue Is Nothing OrElse additionalFilterValue.Filter(model))
        End Function

        ''' <summary>The models to show, filtered and sorted, in row order (before grouping).</summary>
        Protected Overridable Function GetDisplayModels() As IList
            Dim shown = models.Cast(Of Object)().Where(AddressOf PassesFilters).ToList()
            Return SortModels(shown, PrimarySortColumn, PrimarySortOrder)
        End Function

        Protected Shared Function SortModels(list As IEnumerable(Of Object), col As OLVColumn, order As SortOrder) As List(Of Object)
            If col Is Nothing OrElse order = SortOrder.None Then Return list.ToList()
            Dim cmp = Comparer(Of Object).Create(AddressOf CompareValues)
            If order = SortOrder.Descending Then Return list.OrderByDescending(Function(m) col.GetValue(m), cmp).ToList()
            Return list.OrderBy(Function(m) col.GetValue(m), cmp).ToList()
        End Function

        ''' <summary>Compares two cell values: numbers as numbers, else as comparables, else as text.</summary>
        Private Shared Function CompareValues(a As Object, b As Object) As Integer
            Dim aNone = a Is Nothing OrElse IsDBNull(a), bNone = b Is Nothing OrElse IsDBNull(b)
            If aNone OrElse bNone Then Return If(aNone, 0, 1) - If(bNone, 0, 1)
            Dim x, y As Double
            If AsNumber(a, x) AndAlso AsNumber(b, y) Then Return x.CompareTo(y)
            If a.GetType() Is b.GetType() AndAlso TypeOf a Is IComparable Then Return DirectCast(a, IComparable).CompareTo(b)
            Return String.Compare(a.ToString(), b.ToString(), StringComparison.CurrentCultureIgnoreCase)
        End Function

        Private Shared Function AsNumber(v As Object, ByRef n As Double) As Boolean
            Dim code = Type.GetTypeCode(v.GetType())
            If code >= TypeCode.SByte AndAlso code <= TypeCode.Decimal Then n = Convert.ToDouble(v) : Return True
            Return TypeOf v Is String AndAlso Double.TryParse(CStr(v), n)
        End Function
#End Region

#Region "Building rows"
        ''' <summary>Shows the models again: filter, sort, group, make the rows, raise FormatRow.</summary>
        Protected Sub BuildList(keepTop As Boolean)
            Dim selected = New HashSet(Of Object)(SelectedObjects.Cast(Of Object)(), RefComparer.Instance)
            Dim top = If(keepTop AndAlso TopItem IsNot Nothing, TopItem.Index, -1)
            Dim rows = GetDisplayModels()
            Dim newItems As New List(Of OLVListItem)
            BeginUpdate()
            Try
                Items.Clear()
                Groups.Clear()
                ' The rows' images are fetched again below.
                If madeImages IsNot Nothing AndAlso SmallImageList Is madeImages Then madeImages.Images.Clear()
                Dim groupColumn = If(AlwaysGroupByColumn, PrimarySortColumn)
                If ShowGroups AndAlso groupColumn IsNot Nothing AndAlso Not TypeOf Me Is TreeListView Then
                    MakeGroups(rows, groupColumn, newItems)
                Else
                    For Each m In rows
                        newItems.Add(MakeItem(m))
                    Next
                End If
                Items.AddRange(newItems.ToArray())
                For i = 0 To newItems.Count - 1
                    FormatItem(newItems(i), i)
                    If selected.Contains(newItems(i).RowObject) Then newItems(i).Selected = True
                Next
                ApplyColumnWidths()
            Finally
                EndUpdate()
            End Try
            If top >= 0 AndAlso Items.Count > 0 Then
                Try
                    TopItem = Items(Math.Min(top, Items.Count - 1))
                Catch ex As Exception
                    ' Some views cannot scroll to a given top row.
                End Try
            End If
        End Sub

        Private Sub MakeGroups(rows As IList, groupColumn As OLVColumn, out As List(Of OLVListItem))
            Dim groupOrder = PrimarySortOrder
            Dim parms As New GroupingParameters With {.PrimarySort = PrimarySortColumn, .PrimarySortOrder = PrimarySortOrder}
            RaiseEvent BeforeCreatingGroups(Me, New CreateGroupsEventArgs With {.Parameters = parms})
            Dim made As New List(Of OLVGroup)
            Dim byText As New Dictionary(Of String, OLVGroup)
            For Each m In rows
                Dim text = groupColumn.GetStringValue(m)
                Dim g As OLVGroup = Nothing
                If Not byText.TryGetValue(text, g) Then
                    g = New OLVGroup(groupColumn.GetValue(m), text)
                    byText.Add(text, g)
                    made.Add(g)
                End If
                g.Models.Add(m)
            Next
            Dim cmp = Comparer(Of Object).Create(AddressOf CompareValues)
            Dim ordered = If(groupOrder = SortOrder.Descending, made.OrderByDescending(Function(g) g.Key, cmp), made.OrderBy(Function(g) g.Key, cmp))
            For Each g In ordered.ToList()
                ' Items inside a group are always sorted by the primary sort column, and
                ' SortGroupItemsByPrimaryColumn is never read. Setting it to False changes nothing
                ' here, unlike in the library.
                For Each m In SortModels(g.Models, parms.PrimarySort, parms.PrimarySortOrder)
                    g.Items.Add(MakeItem(m))
                Next
                If groupColumn.GroupFormatter IsNot Nothing Then groupColumn.GroupFormatter.Invoke(g, parms)
                ' Only the header text reaches the ListViewGroup. A TitleImage set by the
                ' GroupFormatter, GroupImageList and HasCollapsibleGroups have no effect here,
                ' while the library shows title images and collapsible groups.
                Dim lvg As New ListViewGroup(g.Header)
                Groups.Add(lvg)
                For Each item In g.Items
                    item.Group = lvg
                    out.Add(item)
                Next
            Next
        End Sub

        Private Function MakeItem(model As Object) As OLVListItem
            Dim item As New OLVListItem(model)
            FillItem(item)
            If CheckBoxes Then item.Checked = checkedModels.Contains(model)
            Return item
        End Function

        ''' <summary>Sets the row's cell texts, image and colours from its model.</summary>
        Private Sub FillItem(item As OLVListItem)
            Dim model = item.RowObject
            For i = 0 To Columns.Count - 1
                Dim text = CellText(i, model)
                If i = 0 Then
                    item.Text = text
                ElseIf i < item.SubItems.Count Then
                    item.SubItems(i).Text = text
                Else
                    item.SubItems.Add(text)
                End If
            Next
            ' The row's single icon comes from the first column that has an ImageGetter or
            ' ImageAspectName, wherever that column sits, and it shows in the first cell.
            ' ShowImagesOnSubItems is not read, so no other cell shows an image, unlike in the
            ' library.
            Dim imageColumn = Columns.OfType(Of OLVColumn)().FirstOrDefault(Function(c) c.ImageGetter IsNot Nothing OrElse Not String.IsNullOrEmpty(c.ImageAspectName))
            If imageColumn IsNot Nothing Then
                Dim img = imageColumn.GetImage(model)
                If TypeOf img Is String Then
                    item.ImageKey = CStr(img)
                ElseIf img IsNot Nothing AndAlso Not IsDBNull(img) AndAlso Type.GetTypeCode(img.GetType()) >= TypeCode.SByte AndAlso Type.GetTypeCode(img.GetType()) <= TypeCode.UInt64 Then
                    item.ImageIndex = Convert.ToInt32(img)
                ElseIf TypeOf img Is Image Then
                    ' An image itself joins the list's image list, made at its size when the list has none.
                    If SmallImageList Is Nothing Then
                        madeImages = New ImageList With {.ImageSize = CType(img, Image).Size, .ColorDepth = ColorDepth.Depth32Bit}
                        SmallImageList = madeImages
                    End If
                    SmallImageList.Images.Add(CType(img, Image))
                    item.ImageIndex = SmallImageList.Images.Count - 1
                End If
            End If
            ' Every cell takes the row's style. There is no FormatCell event, so
            ' UseCellFormatEvents changes nothing here, unlike in the library.
            item.UseItemStyleForSubItems = True
            item.Font = Font
            item.BackColor = BackColor
            item.ForeColor = If(disabled.Contains(model), SystemColors.GrayText, ForeColor)
        End Sub

        ''' <summary>The text of a cell: the column's value, or the names of the set flags for a FlagRenderer.</summary>
        Protected Overridable Function CellText(columnIndex As Integer, model As Object) As String
            Dim col = GetColumn(columnIndex)
            If col Is Nothing Then Return ""
            Dim flags = TryCast(col.Renderer, FlagRenderer)
            ' The selectors of the set flags are joined as text with spaces. For a
            ' key-to-image-name mapping, the cell therefore shows image names where the library
            ' would draw the images.
            If flags IsNot Nothing Then Return String.Join(" ", flags.ImagesFor(col.GetValue(model)))
            Return col.GetStringValue(model)
        End Function

        Friend Function RowText(model As Object) As String
            Return If(Columns.Count = 0, "", CellText(0, model))
        End Function

        Private Sub FormatItem(item As OLVListItem, index As Integer)
            ' An empty AlternateRowBackColor turns alternation off here. The library falls back to
            ' a default colour (LemonChiffon) in that case.
            If UseAlternatingBackColors AndAlso index Mod 2 = 1 AndAlso Not AlternateRowBackColor.IsEmpty Then item.BackColor = AlternateRowBackColor
            RaiseEvent FormatRow(Me, New FormatRowEventArgs With {.Item = item, .RowIndex = index})
        End Sub

        ''' <summary>Hidden columns get no width; FillsFreeSpace columns share the width left over.</summary>
        Private Sub ApplyColumnWidths()
            Dim fillers As New List(Of OLVColumn)
            Dim used = 0
            For Each c As ColumnHeader In Columns
                Dim col = TryCast(c, OLVColumn)
                ' A hidden column stays in Columns at zero width, so it keeps its index and its
                ' sub-item text. The library takes hidden columns out of Columns when it rebuilds
                ' them.
                If col IsNot Nothing AndAlso Not col.IsVisible Then
                    If c.Width <> 0 Then c.Width = 0
                ElseIf col IsNot Nothing AndAlso col.FillsFreeSpace Then
                    fillers.Add(col)
                Else
                    used += c.Width
                End If
            Next
            If fillers.Count = 0 OrElse View <> View.Details Then Return
            Dim share = Math.Max(0, (ClientSize.Width - 4 - used) \ fillers.Count)
            For Each col In fillers
                Dim w = share
                If col.MinimumWidth > 0 Then w = Math.Max(w, col.MinimumWidth)
                If col.MaximumWidth > 0 Then w = Math.Min(w, col.MaximumWidth)
                If col.Width <> w Then col.Width = w
            Next
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            ApplyColumnWidths()
        End Sub

        ''' <summary>Reads the model again into its row.</summary>
        Public Sub RefreshObject(modelObject As Object)
            Dim item = ItemOf(modelObject)
            If item Is Nothing Then Return
            FillItem(item)
            FormatItem(item, item.Index)
        End Sub

        Friend Function ItemOf(model As Object) As OLVListItem
            For Each item As OLVListItem In Items
                If item.RowObject Is model Then Return item
            Next
            Return Nothing
        End Function
#End Region

#Region "Rows, columns and selection"
        Public Function GetItem(index As Integer) As OLVListItem
            If index < 0 OrElse index >= Items.Count Then Return Nothing
            Return TryCast(Items(index), OLVListItem)
        End Function

        Public Function GetColumn(index As Integer) As OLVColumn
            If index < 0 OrElse index >= Columns.Count Then Return Nothing
            Return TryCast(Columns(index), OLVColumn)
        End Function

        Public Property SelectedIndex As Integer
            Get
                Return If(SelectedIndices.Count = 0, -1, SelectedIndices(0))
            End Get
            Set(value As Integer)
                SelectedIndices.Clear()
                If value >= 0 AndAlso value < Items.Count Then
                    Items(value).Selected = True
                    Items(value).Focused = True
                End If
            End Set
        End Property

        Public Property SelectedItem As OLVListItem
            Get
                Return GetItem(SelectedIndex)
            End Get
            Set(value As OLVListItem)
                SelectedIndex = If(value Is Nothing, -1, value.Index)
            End Set
        End Property

        Public Property SelectedObject As Object
            Get
                Dim item = SelectedItem
                Return If(item Is Nothing, Nothing, item.RowObject)
            End Get
            Set(value As Object)
                SelectedObjects = If(value Is Nothing, New ArrayList, New ArrayList From {value})
            End Set
        End Property

        Public Property SelectedObjects As IList
            Get
                Dim list As New ArrayList
                For Each i As Integer In SelectedIndices
                    list.Add(GetItem(i).RowObject)
                Next
                Return list
            End Get
            Set(value As IList)
                Dim wanted = New HashSet(Of Object)(If(value, New ArrayList).Cast(Of Object)(), RefComparer.Instance)
                Dim first As ListViewItem = Nothing
                For Each item As OLVListItem In Items
                    Dim sel = wanted.Contains(item.RowObject)
                    If item.Selected <> sel Then item.Selected = sel
                    If sel AndAlso first Is Nothing Then first = item
                Next
                If first IsNot Nothing Then first.Focused = True
            End Set
        End Property

        ''' <summary>Disabled rows are greyed and cannot be selected or edited.</summary>
        Public Sub DisableObjects(models As IEnumerable)
            If models Is Nothing Then Return
            For Each m In models
                disabled.Add(m)
                Dim item = ItemOf(m)
                If item IsNot Nothing Then
                    item.ForeColor = SystemColors.GrayText
                    item.Selected = False
                End If
            Next
        End Sub

        Protected Overrides Sub OnItemSelectionChanged(e As ListViewItemSelectionChangedEventArgs)
            Dim item = TryCast(e.Item, OLVListItem)
            If e.IsSelected AndAlso item IsNot Nothing AndAlso disabled.Contains(item.RowObject) Then
                item.Selected = False
                Return
            End If
            MyBase.OnItemSelectionChanged(e)
        End Sub

        ''' <summary>
        ''' The first row at or after (Down) or at or before (Up) start whose text in the sort column
        ''' (or the first column) starts with the text, or -1.
        ''' </summary>
        Public Function FindMatchingRow(text As String, start As Integer, direction As SearchDirectionHint) As Integer
            Dim col = If(IsSearchOnSortColumn AndAlso PrimarySortColumn IsNot Nothing, PrimarySortColumn, GetColumn(0))
            If col Is Nothing OrElse String.IsNullOrEmpty(text) Then Return -1
            Dim [step] = If(direction = SearchDirectionHint.Up, -1, 1)
            Dim i = Math.Max(0, Math.Min(start, Items.Count - 1))
            While i >= 0 AndAlso i < Items.Count
                If col.GetStringValue(GetItem(i).RowObject).StartsWith(text, StringComparison.CurrentCultureIgnoreCase) Then Return i
                i += [step]
            End While
            Return -1
        End Function
#End Region

#Region "Check boxes"
        Public Property CheckedObjects As IList
            Get
                Return New ArrayList(models.Cast(Of Object)().Where(Function(m) checkedModels.Contains(m)).ToList())
            End Get
            Set(value As IList)
                checkedModels.Clear()
                If value IsNot Nothing Then checkedModels.UnionWith(value.Cast(Of Object)())
                For Each item As OLVListItem In Items
                    Dim c = checkedModels.Contains(item.RowObject)
                    If item.Checked <> c Then item.Checked = c
                Next
            End Set
        End Property

        Public Sub CheckObject(modelObject As Object)
            SetChecked(modelObject, True)
        End Sub

        Public Sub UncheckObject(modelObject As Object)
            SetChecked(modelObject, False)
        End Sub

        Public Sub CheckAll()
            CheckedObjects = models
        End Sub

        Public Sub UncheckAll()
            CheckedObjects = Nothing
        End Sub

        Private Sub SetChecked(model As Object, value As Boolean)
            If value Then checkedModels.Add(model) Else checkedModels.Remove(model)
            Dim item = ItemOf(model)
            If item IsNot Nothing AndAlso item.Checked <> value Then item.Checked = value
        End Sub

        Protected Overrides Sub OnItemChecked(e As ItemCheckedEventArgs)
            Dim item = TryCast(e.Item, OLVListItem)
            If item IsNot Nothing Then
                If item.Checked Then checkedModels.Add(item.RowObject) Else checkedModels.Remove(item.RowObject)
            End If
            MyBase.OnItemChecked(e)
        End Sub
#End Region

#Region "Sorting"
        Protected Overrides Sub OnColumnClick(e As ColumnClickEventArgs)
            MyBase.OnColumnClick(e)
            Dim col = GetColumn(e.Column)
            If col Is Nothing OrElse Not col.Sortable Then Return
            PrimarySortOrder = If(col Is PrimarySortColumn AndAlso PrimarySortOrder = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending)
            PrimarySortColumn = col
            BuildList(False)
        End Sub
#End Region

#Region "Hit testing"
        ''' <summary>The index of the row under a client y, or -1.</summary>
        Friend Function RowIndexAt(y As Integer) As Integer
            Dim start = If(Not ShowGroups AndAlso TopItem IsNot Nothing, TopItem.Index, 0)
            For i = start To Items.Count - 1
                Dim r = Items(i).Bounds
                If y >= r.Top AndAlso y < r.Bottom Then Return i
                If Not ShowGroups AndAlso r.Top > y Then Exit For
            Next
            Return -1
        End Function

        ''' <summary>A cell's rectangle in client coordinates, laid out by the columns' display order.</summary>
        Protected Friend Function CellBounds(item As ListViewItem, columnIndex As Integer) As Rectangle
            Dim row = item.Bounds
            Dim x = row.X
            For Each c In Columns.Cast(Of ColumnHeader)().OrderBy(Function(h) h.DisplayIndex)
                If c.Index = columnIndex Then Return New Rectangle(x, row.Y, c.Width, row.Height)
                x += c.Width
            Next
            Return Rectangle.Empty
        End Function

        Friend Function ColumnIndexAt(item As ListViewItem, x As Integer) As Integer
            For i = 0 To Columns.Count - 1
                Dim r = CellBounds(item, i)
                If r.Width > 0 AndAlso x >= r.Left AndAlso x < r.Right Then Return i
            Next
            Return -1
        End Function
#End Region

#Region "Cell editing"
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            HideCellTip()
            If editArgs IsNot Nothing Then FinishCellEdit(False)
            MyBase.OnMouseDown(e)
            If e.Button = MouseButtons.Right Then RightClick(e.Location)
        End Sub

        ' Mouse up, not click: Mono raises MouseClick only for a click on the first column's text
        ' when FullRowSelect is off.
        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            ' SingleClick and SingleClickAlways act alike here: a click edits any editable cell,
            ' the first column included. In the library, SingleClick leaves the primary column to
            ' F2.
            If e.Button = MouseButtons.Left AndAlso (CellEditActivation = CellEditActivateMode.SingleClick OrElse CellEditActivation = CellEditActivateMode.SingleClickAlways) Then
                EditCellAt(e.Location)
            End If
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            If e.Button = MouseButtons.Left AndAlso CellEditActivation = CellEditActivateMode.DoubleClick Then EditCellAt(e.Location)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.F2 AndAlso CellEditActivation <> CellEditActivateMode.None AndAlso SelectedItem IsNot Nothing Then
                For i = 0 To Columns.Count - 1
                    If GetColumn(i) IsNot Nothing AndAlso GetColumn(i).IsEditable AndAlso GetColumn(i).IsVisible Then StartCellEdit(SelectedItem, i) : Exit For
                Next
            End If
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            FinishCellEdit(False)
            HideCellTip()
            MyBase.OnLeave(e)
        End Sub

        Private Sub EditCellAt(pt As Point)
            Dim item = GetItem(RowIndexAt(pt.Y))
            If item IsNot Nothing Then StartCellEdit(item, ColumnIndexAt(item, pt.X))
        End Sub

        ''' <summary>
        ''' Raises CellEditStarting with a TextBox holding the value; the handler may put its own
        ''' control in e.Control or cancel. The control is shown over the cell until Enter, Escape
        ''' or leaving it.
        ''' </summary>
        Friend Sub StartCellEdit(item As OLVListItem, columnIndex As Integer)
            Dim col = GetColumn(columnIndex)
            If item Is Nothing OrElse col Is Nothing OrElse Not col.IsEditable OrElse Not col.IsVisible OrElse disabled.Contains(item.RowObject) Then Return
            FinishCellEdit(False)
            Dim value = col.GetValue(item.RowObject)
            Dim bounds = CellBounds(item, columnIndex)
            ' The default editor is a plain TextBox whatever the value's type, with no
            ' AutoCompleteEditor suggestions. The library picks an editor by the value's type.
            Dim box As New TextBox With {.Text = If(value Is Nothing, "", value.ToString()), .Bounds = bounds, .Font = Font}
            Dim e As New CellEditEventArgs With {.Column = col, .Control = box, .CellBounds = bounds, .RowObject = item.RowObject, .Value = value}
            RaiseEvent CellEditStarting(Me, e)
            If e.Control IsNot box Then box.Dispose()
            If e.Cancel OrElse e.Control Is Nothing Then
                If e.Control IsNot Nothing Then e.Control.Dispose()
                Return
            End If
            editArgs = e
            Dim editor = e.Control
            Controls.Add(editor)
            editor.BringToFront()
            AddHandler editor.PreviewKeyDown, AddressOf EditorPreviewKeyDown
            AddHandler editor.KeyDown, AddressOf EditorKeyDown
            AddHandler editor.Leave, AddressOf EditorLeave
            editor.Select()
            If TypeOf editor Is TextBox Then DirectCast(editor, TextBox).SelectAll()
        End Sub

        ''' <summary>
        ''' Raises CellEditFinishing with the control's value in NewValue; unless cancelled, writes it
        ''' to the model through the column and shows the row again.
        ''' </summary>
        Friend Sub FinishCellEdit(cancel As Boolean)
            Dim e = editArgs
            If e Is Nothing OrElse finishingEdit Then Return
            finishingEdit = True
            Try
                Dim editor = e.Control
                e.NewValue = EditorValue(editor)
                e.Cancel = cancel
                RaiseEvent CellEditFinishing(Me, e)
                editArgs = Nothing
                RemoveHandler editor.PreviewKeyDown, AddressOf EditorPreviewKeyDown
                RemoveHandler editor.KeyDown, AddressOf EditorKeyDown
                RemoveHandler editor.Leave, AddressOf EditorLeave
                Controls.Remove(editor)
                If Not e.Cancel Then
                    e.Column.PutValue(e.RowObject, e.NewValue)
                    RefreshObject(e.RowObject)
                End If
                editor.Dispose()
            Finally
                finishingEdit = False
            End Try
        End Sub

        Private Shared Function EditorValue(editor As Control) As Object
            If TypeOf editor Is NumericUpDown Then
                Dim n As Decimal
                Return If(Decimal.TryParse(editor.Text, n), n, DirectCast(editor, NumericUpDown).Value)
            End If
            If TypeOf editor Is CheckBox Then Return DirectCast(editor, CheckBox).Checked
            If TypeOf editor Is DateTimePicker Then Return DirectCast(editor, DateTimePicker).Value
            Return editor.Text
        End Function

        Private Sub EditorPreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs)
            If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Escape Then e.IsInputKey = True
        End Sub

        Private Sub EditorKeyDown(sender As Object, e As KeyEventArgs)
            ' Only Enter and Escape end an edit here. Tab just moves focus away, and the Leave
            ' handler then commits the edit. The library moves to the next editable cell on Tab.
            If e.KeyCode <> Keys.Enter AndAlso e.KeyCode <> Keys.Escape Then Return
            e.SuppressKeyPress = True
            FinishCellEdit(e.KeyCode = Keys.Escape)
            Focus()
        End Sub

        Private Sub EditorLeave(sender As Object, e As EventArgs)
            FinishCellEdit(False)
        End Sub
#End Region

#Region "Right click and tooltips"
        Private Function CellArgs(Of T As {CellEventArgs, New})(pt As Point) As T
            Dim item = GetItem(RowIndexAt(pt.Y))
            If item Is Nothing Then Return Nothing
            Dim col = ColumnIndexAt(item, pt.X)
            Return New T With {.Item = item, .Model = item.RowObject, .RowIndex = item.Index, .ColumnIndex = col}
        End Function

        ''' <summary>Over a row, raises CellRightClick and shows the menu the handler chose.</summary>
        Private Sub RightClick(pt As Point)
            Dim e = CellArgs(Of CellRightClickEventArgs)(pt)
            If e Is Nothing Then Return
            RaiseEvent CellRightClick(Me, e)
            If e.MenuStrip IsNot Nothing Then e.MenuStrip.Show(Me, pt)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If CellToolTipShowingEvent Is Nothing OrElse e.Button <> MouseButtons.None Then Return
            Dim item = GetItem(RowIndexAt(e.Y))
            Dim col = If(item Is Nothing, -1, ColumnIndexAt(item, e.X))
            Dim row = If(item Is Nothing, -1, item.Index)
            If row = tipRow AndAlso col = tipColumn Then Return
            HideCellTip()
            tipRow = row
            tipColumn = col
            If row < 0 OrElse col < 0 Then Return
            If tipTimer Is Nothing Then
                tipTimer = New Timer With {.Interval = 600}
                AddHandler tipTimer.Tick, AddressOf TipTimerTick
            End If
            tipTimer.Start()
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            MyBase.OnMouseLeave(e)
            HideCellTip()
            tipRow = -1
            tipColumn = -1
        End Sub

        ''' <summary>Raises CellToolTipShowing for the cell under the mouse and shows what the handler set.</summary>
        Private Sub TipTimerTick(sender As Object, e As EventArgs)
            tipTimer.Stop()
            Dim pt = PointToClient(Cursor.Position)
            Dim args = CellArgs(Of ToolTipShowingEventArgs)(pt)
            If args Is Nothing OrElse args.RowIndex <> tipRow OrElse args.ColumnIndex <> tipColumn Then Return
            RaiseEvent CellToolTipShowing(Me, args)
            If String.IsNullOrEmpty(args.Text) Then Return
            If cellTip Is Nothing Then cellTip = New ToolTipControl
            cellTip.ToolTipTitle = If(args.Title, "")
            cellTip.IsBalloon = args.IsBalloon.GetValueOrDefault()
            cellTip.ToolTipIcon = If(args.StandardIcon.HasValue, CType(CInt(args.StandardIcon.Value), ToolTipIcon), ToolTipIcon.None)
            cellTip.Show(args.Text, Me, pt.X + 12, pt.Y + 20, 20000)
        End Sub

        Private Sub HideCellTip()
            If tipTimer IsNot Nothing Then tipTimer.Stop()
            If cellTip IsNot Nothing Then cellTip.Hide(Me)
        End Sub
#End Region

#Region "Drag and drop"
        Public Property DragSource As IDragSource
            Get
                Return dragSourceValue
            End Get
            Set(value As IDragSource)
                dragSourceValue = value
            End Set
        End Property

        Public Property IsSimpleDragSource As Boolean
            Get
                Return dragSourceValue IsNot Nothing
            End Get
            Set(value As Boolean)
                DragSource = If(value, If(dragSourceValue, New SimpleDragSource), Nothing)
            End Set
        End Property

        Public Property DropSink As IDropSink
            Get
                Return dropSinkValue
            End Get
            Set(value As IDropSink)
                dropSinkValue = value
                If value IsNot Nothing Then value.ListView = Me
                AllowDrop = value IsNot Nothing
            End Set
        End Property

        Public Property IsSimpleDropSink As Boolean
            Get
                Return dropSinkValue IsNot Nothing
            End Get
            Set(value As Boolean)
                DropSink = If(value, If(dropSinkValue, New SimpleDropSink), Nothing)
            End Set
        End Property

        ''' <summary>After the ItemDrag handlers, drags the selected models if the list is a drag source.</summary>
        Protected Overrides Sub OnItemDrag(e As ItemDragEventArgs)
            MyBase.OnItemDrag(e)
            If dragSourceValue Is Nothing Then Return
            Dim data = dragSourceValue.StartDrag(Me, e.Button, TryCast(e.Item, OLVListItem))
            If data Is Nothing Then Return
            Dim effect = DoDragDrop(data, dragSourceValue.GetAllowedEffects(data))
            dragSourceValue.EndDrag(data, effect)
        End Sub

        Protected Overrides Sub OnDragEnter(e As DragEventArgs)
            MyBase.OnDragEnter(e)
            If dropSinkValue IsNot Nothing Then dropSinkValue.Enter(e)
        End Sub

        Protected Overrides Sub OnDragOver(e As DragEventArgs)
            MyBase.OnDragOver(e)
            If dropSinkValue IsNot Nothing Then dropSinkValue.Over(e)
        End Sub

        Protected Overrides Sub OnDragDrop(e As DragEventArgs)
            MyBase.OnDragDrop(e)
            If dropSinkValue IsNot Nothing Then dropSinkValue.Drop(e)
        End Sub

        Protected Overrides Sub OnDragLeave(e As EventArgs)
            MyBase.OnDragLeave(e)
            If dropSinkValue IsNot Nothing Then dropSinkValue.Leave()
        End Sub

        Friend Sub RaiseModelCanDrop(e As ModelDropEventArgs)
            RaiseEvent ModelCanDrop(Me, e)
        End Sub

        Friend Sub RaiseModelDropped(e As ModelDropEventArgs)
            RaiseEvent ModelDropped(Me, e)
        End Sub

        Friend Sub RaiseDropped(e As OlvDropEventArgs)
            RaiseEvent Dropped(Me, e)
        End Sub
#End Region

    End Class

    ''' <summary>
    ''' This class is the same as ObjectListView here. The library's FastObjectListView runs in
    ''' virtual mode and builds its rows on demand.
    ''' </summary>
    Public Class FastObjectListView
        Inherits ObjectListView
    End Class

    ''' <summary>Compares models by reference, so equal-looking models stay distinct rows.</summary>
    Friend Class RefComparer
        Implements IEqualityComparer(Of Object)

        Public Shared ReadOnly Instance As New RefComparer

        Public Overloads Function Equals(x As Object, y As Object) As Boolean Implements IEqualityComparer(Of Object).Equals
            Return x Is y
        End Function

        Public Overloads Function GetHashCode(obj As Object) As Integer Implements IEqualityComparer(Of Object).GetHashCode
            Return RuntimeHelpers.GetHashCode(obj)
        End Function
    End Class

End Namespace
