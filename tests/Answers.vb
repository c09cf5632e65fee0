Imports System.Reflection

''' <summary>
''' Answers, in turn, the modal windows that a job opens: each handler gets the next one to show,
''' inside its modal loop. Shown lists them, a message box by its text and a form by its type's
''' name. A window with no handler left is closed, so that the test ends.
''' </summary>
Public Class Answers
    Implements IDisposable

    Public Shared ReadOnly Dismiss As Action(Of Form) = Sub(window) window.Close()
    Public ReadOnly Shown As New List(Of String)
    Private ReadOnly handlers As Queue(Of Action(Of Form))
    Private ReadOnly seen As New HashSet(Of Form)
    Private WithEvents Poll As New Timer With {.Interval = 50}

    Public Sub New(ByVal ParamArray handlers() As Action(Of Form))
        Me.handlers = New Queue(Of Action(Of Form))(handlers)
        Poll.Start()
    End Sub

    Private Sub Poll_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Poll.Tick
        ' The last modal window is the one whose loop runs: a dialog's own message box shows in
        ' its Load, before the dialog is answered.
        Dim window = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(open) open.Modal AndAlso open.Visible)
        If window IsNot Nothing AndAlso seen.Add(window) Then
            Dim text = window.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Shown.Add(If(text Is Nothing, window.GetType().Name, CStr(text.GetValue(window))))
            window.BeginInvoke(New Action(Of Form, Action(Of Form))(AddressOf Answer), window, If(handlers.Count > 0, handlers.Dequeue(), Dismiss))
        End If
    End Sub

    ''' <summary>
    ''' A handler that fails closes its window, so that the test fails instead of waiting.
    ''' </summary>
    Private Sub Answer(ByVal window As Form, ByVal handler As Action(Of Form))
        Try
            handler(window)
        Catch failure As Exception
            Shown.Add(failure.Message)
            window.Close()
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Poll.Dispose()
    End Sub
End Class
