''' <summary>
''' Sends a support message only when both boxes hold non-blank text, passing the untrimmed text on,
''' and closes the form only when that call returns True.
''' </summary>
Public Class SupportForm

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If String.IsNullOrEmpty(Trim(TextBox1.Text)) Then
            Exit Sub
        ElseIf String.IsNullOrEmpty(Trim(TextBox2.Text)) Then
            Exit Sub
        Else
            If FreelancehuntAPI.ThreadMessagesSupport(TextBox1.Text, TextBox2.Text) Then
                Me.Close()
            End If
        End If
    End Sub
End Class
