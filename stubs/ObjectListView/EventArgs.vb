' A small stand-in for the ObjectListView library, written from this program's use of it:
' the event arguments and small value types its events carry.
Namespace BrightIdeasSoftware

    Public Enum DropTargetLocation
        Background
        Item
        AboveItem
        BelowItem
    End Enum

    Public Class FormatRowEventArgs
        Inherits EventArgs
        Public Property Item As OLVListItem
        Public Property RowIndex As Integer
    End Class

    Public Class GroupingParameters
        Public Property PrimarySort As OLVColumn
        Public Property PrimarySortOrder As SortOrder
    End Class

    Public Class CreateGroupsEventArgs
        Inherits EventArgs
        Public Property Parameters As GroupingParameters
    End Class

    Public Class CellEditEventArgs
        Inherits EventArgs
        Public Property Column As OLVColumn
        Public Property Control As Control
        Public Property CellBounds As Rectangle
        Public Property RowObject As Object
        Public Property Value As Object
        Public Property NewValue As Object
        Public Property Cancel As Boolean
    End Class

    Public Class CellEventArgs
        Inherits EventArgs
        Public Property Model As Object
        Public Property Item As OLVListItem
        Public Property RowIndex As Integer = -1
        Public Property ColumnIndex As Integer = -1
    End Class

    Public Class CellRightClickEventArgs
        Inherits CellEventArgs
        Public Property MenuStrip As ContextMenuStrip
    End Class

    Public Class ToolTipShowingEventArgs
        Inherits CellEventArgs
        Public Property Title As String
        Public Property Text As String
        Public Property Font As Font
        Public Property IsBalloon As Boolean?
        Public Property StandardIcon As ToolTipControl.StandardIcons?
    End Class

    Public Class OlvDropEventArgs
        Inherits EventArgs
        Public Property DropTargetIndex As Integer = -1
        Public Property DropTargetItem As OLVListItem
        Public Property DropTargetLocation As DropTargetLocation
        Public Property Effect As DragDropEffects
        Public Property InfoMessage As String
        Public Property Handled As Boolean
    End Class

    Public Class ModelDropEventArgs
        Inherits OlvDropEventArgs
        Public Property SourceListView As ObjectListView
        Public Property SourceModels As IList
        Public Property TargetModel As Object
    End Class

    ''' <summary>The list's tooltip; it keeps the icon names the program asks for.</summary>
    Public Class ToolTipControl
        Inherits ToolTip

        ''' <summary>
        ''' Only these four icons exist here. They are numbered like WinForms ToolTipIcon, which the
        ''' list casts them to. The library's ToolTipControl wraps a native window rather than
        ''' inheriting ToolTip.
        ''' </summary>
        Public Enum StandardIcons
            None = 0
            Info = 1
            Warning = 2
            [Error] = 3
        End Enum
    End Class

End Namespace
