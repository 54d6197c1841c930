''' <summary>
''' A TextBox that catches Ctrl+Enter before normal key handling, raises CtrlEnterEvent in its
''' place, and passes every other key to the base processing.
''' </summary>
Public Class ExtTextBox
    Inherits TextBox
    <System.ComponentModel.Browsable(True)>
    Public Event CtrlEnterEvent As EventHandler
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keydata As Keys) As Boolean
        Dim keyEvent As New KeyEventArgs(keydata)
        ' Modifiers must equal Control exactly, so Ctrl+Shift+Enter is not caught.
        If keyEvent.KeyCode = Keys.Enter And keyEvent.Modifiers = Keys.Control Then
            RaiseEvent CtrlEnterEvent(Me, EventArgs.Empty)
            ' Returning True marks the key handled, so the base TextBox never processes this
            ' Enter.
            Return True
        End If

        Return MyBase.ProcessCmdKey(msg, keydata)
    End Function

End Class
