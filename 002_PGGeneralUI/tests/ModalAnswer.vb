''' <summary>
''' Answers each modal window (a message box or a file dialog) that is shown while it lives with
''' its accept or its cancel button, and counts them.
''' </summary>
Public NotInheritable Class ModalAnswer
    Implements IDisposable

    Private ReadOnly Timer As New Timer With {.Interval = 50}
    Public Answered As Integer

    Public Sub New(answer As DialogResult)
        AddHandler Timer.Tick, Sub()
                                   For Each window In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
                                       Dim button = If(answer = DialogResult.OK, window.AcceptButton, window.CancelButton)
                                       button.PerformClick()
                                       Answered += 1
                                   Next
                               End Sub
        Timer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Timer.Dispose()
    End Sub
End Class
