Imports System.Runtime.ExceptionServices

''' <summary>
''' Answers the modal dialogs that a handler opens, as a user would: while a Dialogs is alive, a
''' timer on the UI thread (it ticks inside ShowDialog's own message loop) hands each dialog of a
''' type given to Answer to its action once, which fills it in and clicks a button. Texts keeps
''' the message of each frmMessageBox seen. Dialogs of other types are left alone.
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Private WithEvents timer As New Timer With {.Interval = 50}
    Private ReadOnly answers As New Dictionary(Of Type, Action(Of Form))
    Private ReadOnly answered As New HashSet(Of Form)
    Public ReadOnly Texts As New List(Of String)
    Private failure As ExceptionDispatchInfo

    Public Sub New()
        timer.Start()
    End Sub

    Public Function Answer(Of T As Form)(action As Action(Of T)) As Dialogs
        answers(GetType(T)) = Sub(f) action(DirectCast(f, T))
        Return Me
    End Function

    ''' <summary>frmMessageBox: Yes (btSalva) when yes is True, else No / Close (btChiudi).</summary>
    Public Function Messages(yes As Boolean) As Dialogs
        Return Answer(Of frmMessageBox)(Sub(m) CType(If(yes, m.btSalva, m.btChiudi), Button).PerformClick())
    End Function

    Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If f.Visible AndAlso Not answered.Contains(f) AndAlso answers.ContainsKey(f.GetType) Then
                answered.Add(f)
                If TypeOf f Is frmMessageBox Then Texts.Add(DirectCast(f, frmMessageBox).Testo)
                Try
                    answers(f.GetType)(f)
                Catch ex As Exception
                    ' Thrown out of a tick, it would end the dialog's message loop without Mono
                    ' restoring the loop before it, and break the tests that follow: the dialog is
                    ' closed (its own loop ends on Close, also when the tick ran in a nested one),
                    ' and the exception thrown again when this Dialogs is disposed.
                    If failure Is Nothing Then failure = ExceptionDispatchInfo.Capture(ex)
                    f.Close()
                End Try
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Stop()
        timer.Dispose()
        failure?.Throw()
    End Sub
End Class
