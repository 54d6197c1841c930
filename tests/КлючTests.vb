Imports Freelancehunt.My

Public Class КлючTests

    ''' <summary>
    ''' Predicate for КолиВідкриється that matches only the key request window, by its type rather
    ''' than its title.
    ''' </summary>
    Private Shared Function Вікно(f As Form) As Boolean
        Return TypeOf f Is Freelancehunt.ApiKeyRequestWindow
    End Function

    ''' <summary>
    ''' Registers the answer before the caller makes the window appear, because the window may be
    ''' shown modally; the timer in КолиВідкриється then fills TextBox1 with текст and clicks OK
    ''' from inside that loop.
    ''' </summary>
    Private Shared Sub Ввести(текст As String)
        КолиВідкриється(AddressOf Вікно, Sub(f)
                                              DirectCast(f, Freelancehunt.ApiKeyRequestWindow).TextBox1.Text = текст
                                              DirectCast(f, Freelancehunt.ApiKeyRequestWindow).OK_Button.PerformClick()
                                          End Sub)
    End Sub

    <Fact>
    Sub J2_КлючЗапитуєтьсяЗберігаєтьсяТаВидаляється()
        НаUI(Sub()
                 ' Deleting the file named by FH_CREDENTIALS leaves no saved key, so the MyProfile
                 ' call below has to ask for one through the window Ввести answers.
                 IO.File.Delete(Environment.GetEnvironmentVariable("FH_CREDENTIALS"))
                 Ввести("  " & Ключ & "  ")
                 Assert.Contains("ivan_petrenko", FreelancehuntAPI.MyProfile())
                 ' GetAPIKey must return the key without the padding typed above, so the key is
                 ' saved trimmed.
                 Assert.Equal(Ключ, Credential.GetAPIKey())
                 Dim показано As String = Nothing
                 КолиВідкриється(AddressOf Вікно, Sub(f)
                                                       показано = DirectCast(f, Freelancehunt.ApiKeyRequestWindow).TextBox1.Text
                                                       ' A lone space replaces the text read from the
                                                       ' window; the asserts after the menu click expect
                                                       ' that text to have been the saved key, and the
                                                       ' credential read to fail afterwards.
                                                       DirectCast(f, Freelancehunt.ApiKeyRequestWindow).TextBox1.Text = " "
                                                       DirectCast(f, Freelancehunt.ApiKeyRequestWindow).OK_Button.PerformClick()
                                                   End Sub)
                 Dim головне As Freelancehunt.MDIForm = MyProject.Forms.MDIForm
                 головне.КлючAPIToolStripMenuItem.PerformClick()
                 Assert.Equal(Ключ, показано)
                 Assert.False(WinAPI.CredReadW(Credential.CredStoreApiKeyName, WinAPI.CredentialType.Generic, 0, IntPtr.Zero))
                 Assert.Equal(1168, Runtime.InteropServices.Marshal.GetLastWin32Error())
                 Ввести("")
                 головне.КлючAPIToolStripMenuItem.PerformClick()
                 ' An empty entry must end quietly: no message box may remain open afterwards.
                 Assert.False(Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType().Name.Contains("MessageBox")))
             End Sub)
    End Sub

    <Fact>
    Sub J2_ПосиланняВідкриваєСторінкуКлюча()
        НаUI(Sub()
                 Dim f As New Freelancehunt.ApiKeyRequestWindow
                 f.Show()
                 GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.LinkLabel1, {New LinkLabelLinkClickedEventArgs(f.LinkLabel1.Links(0))})
                 Assert.True(ВідкритоВБраузері(f.LinkLabel1.Text))
             End Sub)
    End Sub
End Class
