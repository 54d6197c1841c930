Module Glb

    ''' <summary>Відкриваємо адресу в браузері</summary>
    Public Sub OpenInBrowser(url As String)
        ' An empty url is ignored. Otherwise the shell opens it with its default handler.
        If String.IsNullOrEmpty(url) Then Exit Sub
        Try
            Process.Start(url)
        Catch ex As ComponentModel.Win32Exception When IO.File.Exists("/usr/bin/xdg-open")
            ' Mono on Linux does not open URLs itself; the desktop's opener does.
            Process.Start("xdg-open", url)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Freelancehunt", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '''<summary>Логін користувача, зчитаний з профілю</summary>
    Public Login As String

    '''<summary>Є непрочитана переписка з вказаним id</summary>
    Public Event ЄНовіПовідомлення(id As String)

    Friend Sub ПовідомитиПроНовіПовідомлення(id As String)
        RaiseEvent ЄНовіПовідомлення(id)
    End Sub

End Module
