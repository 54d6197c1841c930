Module Glb

    ''' <summary>Відкриваємо адресу в браузері</summary>
    Public Sub OpenInBrowser(url As String)
        ' An empty url is ignored. Otherwise the shell opens it with its default handler.
        If String.IsNullOrEmpty(url) Then Exit Sub
        Try
            Process.Start(url)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Freelancehunt", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Module
