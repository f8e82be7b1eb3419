' Stand-in for the VLC ActiveX control (AxAXVLC.AxVLCPlugin2 and its AXVLC interfaces), which
' cannot be had here: it plays nothing. It keeps the playlist, the playing and paused state, the
' volume, the toolbar and full-screen flags and the deinterlace mode, and shows a black panel with
' the current item's text. Mono's AxHost cannot host a control, so this derives from Control.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Global.AXVLC

    Public Interface IVLCPlaylistItems
        Sub clear()
    End Interface

    Public Interface IVLCPlaylist
        ReadOnly Property items As IVLCPlaylistItems
        Function add(uri As String, Optional name As Object = Nothing, Optional options As Object = Nothing) As Integer
        Sub play()
        Sub pause()
        Sub togglePause()
        Sub [stop]()
    End Interface

    Public Interface IVLCDeinterlace
        Sub enable(mode As String)
    End Interface

    Public Interface IVLCVideo
        ReadOnly Property deinterlace As IVLCDeinterlace
        Property fullscreen As Boolean
    End Interface

End Namespace

Namespace Global.AxAXVLC

    Public Class AxVLCPlugin2
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _playlist As New VLCPlaylist(Me)
        Private ReadOnly _video As New VLCVideo()

        Public Sub New()
            BackColor = Color.Black
            ForeColor = Color.White
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Public Property OcxState As AxHost.State
        Public Overridable Property volume As Integer = 100
        Public Overridable Property Toolbar As Boolean = True

        Public Overridable ReadOnly Property playlist As AXVLC.IVLCPlaylist
            Get
                Return _playlist
            End Get
        End Property

        Public Overridable ReadOnly Property video As AXVLC.IVLCVideo
            Get
                Return _video
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
        End Sub

        Private Class VLCPlaylist
            Implements AXVLC.IVLCPlaylist, AXVLC.IVLCPlaylistItems

            Private ReadOnly owner As AxVLCPlugin2
            Private ReadOnly list As New List(Of String)
            Private current As Integer = -1
            Private playing, paused As Boolean

            Public Sub New(owner As AxVLCPlugin2)
                Me.owner = owner
            End Sub

            Public ReadOnly Property items As AXVLC.IVLCPlaylistItems Implements AXVLC.IVLCPlaylist.items
                Get
                    Return Me
                End Get
            End Property

            Public Function add(uri As String, Optional name As Object = Nothing, Optional options As Object = Nothing) As Integer Implements AXVLC.IVLCPlaylist.add
                list.Add(If(name Is Nothing, uri, name.ToString & " - " & uri))
                Return list.Count - 1
            End Function

            Public Sub play() Implements AXVLC.IVLCPlaylist.play
                If list.Count = 0 Then Exit Sub
                If current < 0 Then current = 0
                playing = True
                paused = False
                Show()
            End Sub

            Public Sub pause() Implements AXVLC.IVLCPlaylist.pause
                paused = playing
                Show()
            End Sub

            Public Sub togglePause() Implements AXVLC.IVLCPlaylist.togglePause
                paused = playing AndAlso Not paused
                Show()
            End Sub

            Public Sub [stop]() Implements AXVLC.IVLCPlaylist.stop
                playing = False
                paused = False
                Show()
            End Sub

            Public Sub clear() Implements AXVLC.IVLCPlaylistItems.clear
                list.Clear()
                current = -1
                [stop]()
            End Sub

            Private Sub Show()
                owner.Text = If(playing, list(current) & If(paused, " (paused)", ""), "")
                owner.Invalidate()
            End Sub
        End Class

        Private Class VLCVideo
            Implements AXVLC.IVLCVideo, AXVLC.IVLCDeinterlace

            Private mode As String

            Public Property fullscreen As Boolean Implements AXVLC.IVLCVideo.fullscreen

            Public ReadOnly Property deinterlace As AXVLC.IVLCDeinterlace Implements AXVLC.IVLCVideo.deinterlace
                Get
                    Return Me
                End Get
            End Property

            Public Sub enable(mode As String) Implements AXVLC.IVLCDeinterlace.enable
                Me.mode = mode
            End Sub
        End Class

    End Class

End Namespace
