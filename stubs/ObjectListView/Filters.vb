' A small stand-in for the ObjectListView library, written from this program's use of it:
' model filters (text matching over the shown columns), and the renderer and header-style
' holders the program sets.
Imports System.Text.RegularExpressions

Namespace BrightIdeasSoftware

    Public Interface IModelFilter
        Function Filter(modelObject As Object) As Boolean
    End Interface

    ''' <summary>Keeps a model when any shown column's text matches any of the texts.</summary>
    Public Class TextMatchFilter
        Implements IModelFilter

        Private Enum MatchKind
            Contains
            Prefix
            Regex
        End Enum

        Private ReadOnly olv As ObjectListView
        Private ReadOnly kind As MatchKind
        Private ReadOnly texts As String()
        Private ReadOnly patterns As New List(Of Regex)

        Private Sub New(olv As ObjectListView, kind As MatchKind, texts As String())
            Me.olv = olv
            Me.kind = kind
            Me.texts = If(texts, New String() {})
            If kind = MatchKind.Regex Then
                For Each t In Me.texts
                    Try
                        patterns.Add(New Regex(t, RegexOptions.IgnoreCase Or RegexOptions.CultureInvariant))
                    Catch ex As ArgumentException
                        ' An unfinished pattern matches nothing.
                    End Try
                Next
            End If
        End Sub

        Public Shared Function Contains(olv As ObjectListView, ParamArray texts As String()) As TextMatchFilter
            Return New TextMatchFilter(olv, MatchKind.Contains, texts)
        End Function

        Public Shared Function Prefix(olv As ObjectListView, ParamArray texts As String()) As TextMatchFilter
            Return New TextMatchFilter(olv, MatchKind.Prefix, texts)
        End Function

        Public Shared Function Regex(olv As ObjectListView, ParamArray texts As String()) As TextMatchFilter
            Return New TextMatchFilter(olv, MatchKind.Regex, texts)
        End Function

        Public Function Filter(modelObject As Object) As Boolean Implements IModelFilter.Filter
            If texts.Length = 0 Then Return True
            For Each col In olv.Columns.OfType(Of OLVColumn)()
                If col.IsVisible AndAlso IsMatch(col.GetStringValue(modelObject)) Then Return True
            Next
            Return False
        End Function

        Private Function IsMatch(cell As String) As Boolean
            Select Case kind
                Case MatchKind.Regex
                    Return patterns.Any(Function(r) r.IsMatch(cell))
                Case MatchKind.Prefix
                    Return texts.Any(Function(t) cell.StartsWith(t, StringComparison.CurrentCultureIgnoreCase))
                Case Else
                    Return texts.Any(Function(t) cell.IndexOf(t, StringComparison.CurrentCultureIgnoreCase) >= 0)
            End Select
        End Function
    End Class

    Public Interface IRenderer
    End Interface

    ''' <summary>
    ''' No renderer here draws anything, so cells show plain text. The library's renderers paint
    ''' cells, for example highlighting filter matches or drawing flag images.
    ''' </summary>
    Public Class BaseRenderer
        Implements IRenderer
    End Class

    ''' <summary>Holds the filter whose matches would be highlighted.</summary>
    Public Class HighlightTextRenderer
        Inherits BaseRenderer

        Public Sub New()
        End Sub

        Public Sub New(filter As TextMatchFilter)
            Me.Filter = filter
        End Sub

        Public Property Filter As TextMatchFilter
    End Class

    ''' <summary>Holds which image stands for each bit of a flags value.</summary>
    Public Class FlagRenderer
        Inherits BaseRenderer

        Private ReadOnly flags As New List(Of KeyValuePair(Of Object, Object))

        Public Sub Add(key As Object, imageSelector As Object)
            flags.Add(New KeyValuePair(Of Object, Object)(key, imageSelector))
        End Sub

        ''' <summary>The image selectors whose bit is set in the value.</summary>
        Friend Function ImagesFor(value As Object) As List(Of Object)
            Dim result As New List(Of Object)
            Dim n As Long
            ' The value is read by parsing its text as a whole number, so an enum value, whose
            ' text is its name, gives no images here. The library reads such a value as a number.
            If value Is Nothing OrElse Not Long.TryParse(value.ToString(), n) Then Return result
            For Each kv In flags
                If (n And CLng(kv.Key)) <> 0 Then result.Add(kv.Value)
            Next
            Return result
        End Function
    End Class

    Public Class HeaderFormatStyle
        Friend Property Font As Font

        Public Sub SetFont(font As Font)
            Me.Font = font
        End Sub
    End Class

End Namespace
