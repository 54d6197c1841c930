Public Class ExtTextBox
    Inherits TextBox
    <System.ComponentModel.Browsable(True)>
    Public Event CtrlEnterEvent As EventHandler
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keydata As Keys) As Boolean
        Dim kEven As New KeyEventArgs(keydata)
        ' Modifiers must equal Control exactly, so Ctrl+Shift+Enter falls through as a normal key.
        If kEven.KeyCode = Keys.Enter And kEven.Modifiers = Keys.Control Then
            Dim E = New EventArgs()
            RaiseEvent CtrlEnterEvent(Me, E)
            ' True consumes the key, so no newline is typed.
            Return True
        End If

        Return MyBase.ProcessCmdKey(msg, keydata)
    End Function

End Class
