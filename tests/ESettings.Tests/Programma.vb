Imports Microsoft.Win32

''' <summary>
''' The program as its start leaves it, for the test classes of the collection "Programma": the
''' main form (the default instance the other forms call) is shown once per run, as a start on a
''' fresh registry; at the end of the run every form left open is disposed (a form left to Mono's
''' exit takes the process down). Reach Principale before writing to the registry.
''' </summary>
Public Class Programma
    Implements IDisposable

    Private Shared principaleMostrato As eSettings

    Public Shared ReadOnly Property Principale As eSettings
        Get
            If principaleMostrato Is Nothing Then
                Registry.CurrentUser.DeleteSubKeyTree("eSettings+", False)
                principaleMostrato = ESettings_.My.MyProject.Forms.eSettings
                principaleMostrato.Show()
                Application.DoEvents()
            End If
            Return principaleMostrato
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x IsNot principaleMostrato).ToList
            f.Dispose()
        Next
        principaleMostrato?.Dispose()
    End Sub
End Class

<CollectionDefinition("Programma")>
Public Class ProgrammaCollection
    Implements ICollectionFixture(Of Programma)
End Class
