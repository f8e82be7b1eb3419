''' <summary>
''' Pairs a name string with a URL string through two read/write properties backed by private
''' fields; neither setter checks its value, and both stay Nothing until assigned.
''' </summary>
Class canaleIPTV

    Private _nomeCanaleIPTV As String
    Public Property nomeCanaleIPTV As String
        Get
            Return _nomeCanaleIPTV
        End Get
        Set(ByVal value As String)
            _nomeCanaleIPTV = value
        End Set
    End Property

    Private _URLCanaleIPTV As String
    Public Property URLCanaleIPTV As String
        Get
            Return _URLCanaleIPTV
        End Get
        Set(ByVal value As String)
            _URLCanaleIPTV = value
        End Set
    End Property

End Class
