''' <summary>
''' Answers the windows that a job opens and waits on, such as a modal dialog or a message
''' box, from a timer that ticks inside their message loops: each window with a title given
''' to Answer is handed to its answer once it shows and takes input, and noted in Seen.
''' </summary>
Friend Class Answers
    Implements IDisposable

    Private ReadOnly timer As New Timer With {.Interval = 20}
    Private ReadOnly byTitle As New Dictionary(Of String, Action(Of Form))
    Private ReadOnly handled As New HashSet(Of Form)
    ''' <summary>Each window answered: its title, then a message box's text or the type of a dialog's owner.</summary>
    Public ReadOnly Seen As New List(Of String)

    Public Sub New()
        AddHandler timer.Tick, AddressOf Tick
        timer.Start()
    End Sub

    ''' <summary>Closes the windows with this title, or hands them to reply.</summary>
    Public Function Answer(title As String, Optional reply As Action(Of Form) = Nothing) As Answers
        byTitle(title) = If(reply, Sub(shown) shown.Close())
        Return Me
    End Function

    Private Sub Tick(sender As Object, e As EventArgs)
        For Each shown As Form In Application.OpenForms.Cast(Of Form).ToList()
            If shown.Visible AndAlso shown.Enabled AndAlso byTitle.ContainsKey(shown.Text) AndAlso handled.Add(shown) Then
                ' Mono's message box keeps its text in this field.
                Dim text = shown.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(shown)
                Seen.Add(shown.Text & " " & If(text, shown.Owner?.GetType().Name))
                ' Posted, so that a window the answer opens is answered by a later tick. A fault
                ' in the answer is noted and its window closed, so that the job runs to its end.
                Dim reply = byTitle(shown.Text)
                shown.BeginInvoke(New MethodInvoker(
                    Sub()
                        Try
                            reply(shown)
                        Catch fault As Exception
                            Seen.Add(fault.GetType().Name)
                            shown.Close()
                        End Try
                    End Sub))
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class
