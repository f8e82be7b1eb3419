' A small stand-in for the ObjectListView library, written from this program's use of it:
' the column that reads a model's value by AspectName or AspectGetter, the row item that
' keeps its model, the group handed to a GroupFormatter, and the delegates the program assigns.
Imports System.Reflection

Namespace BrightIdeasSoftware

    Public Delegate Function AspectGetterDelegate(rowObject As Object) As Object
    Public Delegate Function ImageGetterDelegate(rowObject As Object) As Object
    Public Delegate Sub GroupFormatterDelegate(group As OLVGroup, parms As GroupingParameters)

    Public Class OLVColumn
        Inherits ColumnHeader

        Public Property AspectName As String
        Public Property AspectGetter As AspectGetterDelegate
        Public Property ImageAspectName As String
        Public Property ImageGetter As ImageGetterDelegate
        Public Property GroupFormatter As GroupFormatterDelegate
        Public Property Renderer As IRenderer
        Public Property IsEditable As Boolean = True
        Public Property IsVisible As Boolean = True
        Public Property Sortable As Boolean = True
        Public Property Groupable As Boolean = True
        Public Property FillsFreeSpace As Boolean
        Public Property MaximumWidth As Integer = -1
        Public Property MinimumWidth As Integer = -1
        Public Property HeaderCheckBox As Boolean
        Public Property HeaderTextAlign As HorizontalAlignment?
        Public Property CellVerticalAlignment As StringAlignment?
        Public Property AutoCompleteEditor As Boolean = True
        Public Property AutoCompleteEditorMode As AutoCompleteMode = AutoCompleteMode.Append

        ''' <summary>The cell's value for this model: AspectGetter first, else the AspectName member.</summary>
        Friend Function GetValue(rowObject As Object) As Object
            If rowObject Is Nothing Then Return Nothing
            If AspectGetter IsNot Nothing Then Return AspectGetter.Invoke(rowObject)
            Return ReadMember(rowObject, AspectName)
        End Function

        Friend Function GetStringValue(rowObject As Object) As String
            Dim v = GetValue(rowObject)
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Return v.ToString()
        End Function

        ''' <summary>An Integer index or a String key into the list's SmallImageList, an Image, or Nothing.</summary>
        Friend Function GetImage(rowObject As Object) As Object
            If rowObject Is Nothing Then Return Nothing
            If ImageGetter IsNot Nothing Then Return ImageGetter.Invoke(rowObject)
            Return ReadMember(rowObject, ImageAspectName)
        End Function

        ''' <summary>Writes the AspectName member of the model, converting to its type.</summary>
        Public Sub PutValue(rowObject As Object, newValue As Object)
            If rowObject Is Nothing OrElse String.IsNullOrEmpty(AspectName) Then Return
            Dim t = rowObject.GetType()
            Dim p = t.GetProperty(AspectName, MemberFlags)
            If p IsNot Nothing Then
                If p.CanWrite Then p.SetValue(rowObject, ConvertTo(newValue, p.PropertyType), Nothing)
                Return
            End If
            Dim f = t.GetField(AspectName, MemberFlags)
            If f IsNot Nothing AndAlso Not f.IsInitOnly Then f.SetValue(rowObject, ConvertTo(newValue, f.FieldType))
        End Sub

        Private Const MemberFlags As BindingFlags = BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase

        Friend Shared Function ReadMember(model As Object, name As String) As Object
            If model Is Nothing OrElse String.IsNullOrEmpty(name) Then Return Nothing
            Dim t = model.GetType()
            Dim p = t.GetProperty(name, MemberFlags)
            If p IsNot Nothing AndAlso p.GetIndexParameters().Length = 0 Then Return p.GetValue(model, Nothing)
            Dim f = t.GetField(name, MemberFlags)
            If f IsNot Nothing Then Return f.GetValue(model)
            Return Nothing
        End Function

        Private Shared Function ConvertTo(value As Object, target As Type) As Object
            If value Is Nothing OrElse IsDBNull(value) OrElse target Is GetType(Object) Then Return value
            Dim inner = If(Nullable.GetUnderlyingType(target), target)
            If inner.IsInstanceOfType(value) Then Return value
            If TypeOf value Is String AndAlso CStr(value) = "" AndAlso inner IsNot GetType(String) Then
                Return If(inner.IsValueType AndAlso inner Is target, Activator.CreateInstance(inner), Nothing)
            End If
            Return CTypeDynamic(value, inner)
        End Function
    End Class

    ''' <summary>A row: a ListViewItem that remembers the model it shows.</summary>
    Public Class OLVListItem
        Inherits ListViewItem

        Public Sub New(model As Object)
            RowObject = model
        End Sub

        Public Property RowObject As Object
    End Class

    ''' <summary>One group while it is being built; the GroupFormatter may change Header and TitleImage.</summary>
    Public Class OLVGroup
        Friend Sub New(key As Object, header As String)
            Me.Key = key
            Me.Header = header
        End Sub

        Friend Property Key As Object
        Public Property Header As String
        Public Property TitleImage As Object
        Public Property Items As New List(Of OLVListItem)
        Friend Property Models As New List(Of Object)
    End Class

End Namespace
