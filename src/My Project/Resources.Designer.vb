Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("ESettings_.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property _4() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("_4")
            End Get
        End Property

        Friend ReadOnly Property _5() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("_5")
            End Get
        End Property

        Friend ReadOnly Property _6() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("_6")
            End Get
        End Property
    End Module
End Namespace
