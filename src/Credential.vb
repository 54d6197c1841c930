' Holds the Credential Manager target names and the function other code calls to get the API key.
' GetAPIKey reads the generic credential. If the entry is missing, it shows ApiKeyRequestWindow
' modally and reads again, so the dialog's OK handler is what creates the entry. The result is an
' empty string when no key ends up stored or a read fails.
Imports System.Runtime.InteropServices

Friend Module Credential
  Friend Const CredStoreApiKeyName As String = "Landero.Freelancehunt.API"
  Friend Const CredStoreL As String = "Landero.Freelancehunt.l"
  ''' <summary>
  ''' Функция получения аутентификационной информации из хранилища. Если информация отсутствует в хранилище, то вызывается форма заполнения аутентификационных данных
  ''' </summary>
  ''' <returns>Строка с ключем авторизации или пустая строка</returns>
  Friend Function GetAPIKey() As String
    Dim CredPtr As IntPtr
    Dim MayBeUserCredential As New WinAPI.Credential
    Dim UserCredential() As Byte
    ' Setting the return value first makes every failure path return an empty string.
    GetAPIKey = String.Empty
    If WinAPI.CredReadW(CredStoreApiKeyName, WinAPI.CredentialType.Generic, 0, CredPtr) Then
      MayBeUserCredential = CType(Marshal.PtrToStructure(CredPtr, GetType(WinAPI.Credential)), WinAPI.Credential)
      ReDim UserCredential(MayBeUserCredential.CredentialBlobSize - 1)
      Marshal.Copy(MayBeUserCredential.CredentialBlob, UserCredential, 0, MayBeUserCredential.CredentialBlobSize)
      GetAPIKey = System.Text.Encoding.Unicode.GetString(UserCredential)
    Else
      Dim ex As ComponentModel.Win32Exception = New ComponentModel.Win32Exception()
      ' Only "not found" opens the dialog; any other read error is shown and the result stays
      ' empty.
      If ex.NativeErrorCode = 1168 Then
        ' ShowDialog cannot be used on a form that is already showing, so in that case the
        ' function just returns empty.
        If Not ApiKeyRequestWindow.Visible Then
          ApiKeyRequestWindow.ShowDialog()
          If WinAPI.CredReadW(CredStoreApiKeyName, WinAPI.CredentialType.Generic, 0, CredPtr) Then
            MayBeUserCredential = CType(Marshal.PtrToStructure(CredPtr, GetType(WinAPI.Credential)), WinAPI.Credential)
            ReDim UserCredential(MayBeUserCredential.CredentialBlobSize - 1)
            Marshal.Copy(MayBeUserCredential.CredentialBlob, UserCredential, 0, MayBeUserCredential.CredentialBlobSize)
            GetAPIKey = System.Text.Encoding.Unicode.GetString(UserCredential)
          Else
            ' The second read's own error; 1168 means the key was left blank.
            ex = New ComponentModel.Win32Exception()
            If ex.NativeErrorCode <> 1168 Then System.Windows.Forms.MessageBox.Show(ex.Message, "Виникла помилка під час спроби зчитати ключ для API", MessageBoxButtons.OK, MessageBoxIcon.Error)
          End If
        End If
      Else
        System.Windows.Forms.MessageBox.Show(ex.Message, "Виникла помилка під час спроби зчитати ключ для API", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End If
    End If
    ' A single CredFree covers both read paths; CredPtr stays zero when no read succeeded.
    If Not CredPtr.Equals(IntPtr.Zero) Then WinAPI.CredFree(CredPtr)
  End Function
End Module
