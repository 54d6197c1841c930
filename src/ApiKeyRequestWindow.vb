' Lets the user view, replace or clear the API key kept as a generic entry in the Windows
' Credential Manager. On load it reads the stored credential, decodes its blob as UTF-16 and fills
' the text box with it. OK writes the trimmed text back, or deletes the entry when the box is
' blank. Child controls use the system message-box font, which is applied again whenever window
' preferences change. A missing entry (error 1168) counts as normal, not as an error.
Imports System.Runtime.InteropServices

Partial Public Class ApiKeyRequestWindow
  ''' <summary>
  ''' Only direct children get the font; nested controls inherit it through their container unless
  ''' they set their own.
  ''' </summary>
  Private Sub ЗадатиШрифтиІКольори()
    For Each ctr As Control In Me.Controls
      ctr.Font = SystemFonts.MessageBoxFont
    Next
  End Sub
  Public Sub New()
    Font = System.Drawing.SystemFonts.IconTitleFont
    ' Этот вызов является обязательным для конструктора.
    InitializeComponent()

    ' Добавьте все инициализирующие действия после вызова InitializeComponent().
    ЗадатиШрифтиІКольори()

    ' UserPreferenceChanged is a static system event, so the dialog follows font changes the user
    ' makes while it exists.
    AddHandler Microsoft.Win32.SystemEvents.UserPreferenceChanged, AddressOf UserPreferenceChanged_Event_handler
  End Sub
  Private Sub UserPreferenceChanged_Event_handler(sender As Object, e As Microsoft.Win32.UserPreferenceChangedEventArgs)
    ' Other preference categories, such as colour or locale, leave the fonts alone.
    If e.Category = Microsoft.Win32.UserPreferenceCategory.Window Then
      ЗадатиШрифтиІКольори()
    End If
  End Sub
  Private Sub ApiKeyRequestWindow_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
    Dim CredPtr As IntPtr
    Dim UserCredential As New WinAPI.Credential
    Dim KeyStr As String = Nothing
    Dim bytBin() As Byte
    ' CredReadW allocates the structure and its blob together, so CredFree must come only after
    ' the blob has been copied out.
    If WinAPI.CredReadW(Freelancehunt.CredStoreApiKeyName, WinAPI.CredentialType.Generic, 0, CredPtr) Then
      UserCredential = CType(Marshal.PtrToStructure(CredPtr, GetType(WinAPI.Credential)), WinAPI.Credential)
      ' CredentialBlobSize counts bytes; a 32-character key stored as UTF-16 is 64 bytes, so the
      ' array runs from 0 to 63 and decodes back to 32 characters.
      ReDim bytBin(UserCredential.CredentialBlobSize - 1)
      Marshal.Copy(UserCredential.CredentialBlob, bytBin, 0, UserCredential.CredentialBlobSize)
      KeyStr = System.Text.Encoding.Unicode.GetString(bytBin)
      WinAPI.CredFree(CredPtr)
    Else
      ' The parameterless Win32Exception takes the last Win32 error, so it has to be built right
      ' after the failed call.
      Dim ex As ComponentModel.Win32Exception = New ComponentModel.Win32Exception()
      If ex.NativeErrorCode <> 1168 Then ' 1168 == "Element not found"
        System.Windows.Forms.MessageBox.Show(ex.Message, "Виникла помилка під час спроби зчитати ключ для API", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End If
    End If
    If Not String.IsNullOrEmpty(KeyStr) Then
      TextBox1.Text = KeyStr
    Else
      System.Media.SystemSounds.Question.Play()
    End If
  End Sub
  Private Sub ApiKeyRequestWindow_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    With TextBox1
      .Focus()
      ' Clearing the selection keeps the prefilled key from being highlighted, where typing would
      ' overwrite it.
      .SelectionLength = 0
    End With
  End Sub
  Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
    ' The result is OK even when saving or deleting then fails.
    DialogResult = DialogResult.OK
    ' Whitespace-only input counts as blank and removes the stored key; deleting an entry that
    ' does not exist (1168) stays silent.
    If String.IsNullOrEmpty(Trim(TextBox1.Text)) Then
      If Not WinAPI.CredDeleteW(Freelancehunt.CredStoreApiKeyName, WinAPI.CredentialType.Generic, 0) Then
        Dim ex As ComponentModel.Win32Exception = New ComponentModel.Win32Exception()
        If ex.NativeErrorCode <> 1168 Then ' 1168 == "Element not found"
          System.Windows.Forms.MessageBox.Show(ex.Message, "Невдала спроба видалити ключ для API", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
      End If
    Else
      Dim newUserCredential As New WinAPI.Credential
      newUserCredential.Flags = 0
      newUserCredential.Type = WinAPI.CredentialType.Generic
      newUserCredential.TargetName = Freelancehunt.CredStoreApiKeyName
      newUserCredential.Comment = String.Empty
      ' The size comes from the trimmed string's UTF-16 bytes and leaves out the terminating null
      ' that StringToCoTaskMemUni adds, so a later read gets exactly the key.
      newUserCredential.CredentialBlobSize = CUInt((System.Text.Encoding.Unicode.GetBytes(Trim(TextBox1.Text))).Length)
      newUserCredential.CredentialBlob = Marshal.StringToCoTaskMemUni(Trim(TextBox1.Text))
      ' LocalMachine persistence keeps the entry across this user's logon sessions on this
      ' computer.
      newUserCredential.Persist = WinAPI.CredPersist.LocalMachine
      newUserCredential.AttributeCount = 0
      newUserCredential.Attributes = IntPtr.Zero
      newUserCredential.TargetAlias = String.Empty
      newUserCredential.UserName = String.Empty
      If Not WinAPI.CredWriteW(newUserCredential, 0) Then
        Dim ex As ComponentModel.Win32Exception = New ComponentModel.Win32Exception()
        System.Windows.Forms.MessageBox.Show(ex.Message, "Виникла помилка під час спроби зберегти ключ для API", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End If
    End If
    TextBox1.ResetText()
    Me.Close()
  End Sub
  Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
    ' The link's own text is used as the address to open.
    Freelancehunt.Glb.OpenInBrowser(DirectCast(sender, LinkLabel).Text)
  End Sub
End Class
