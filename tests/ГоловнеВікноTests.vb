Imports Freelancehunt.My

''' <summary>
''' The tests read the request log through Запити, whose lines have the form "METHOD path language",
''' and rely on each call returning only lines logged since the previous one.
''' </summary>
Public Class ГоловнеВікноTests

    <Fact>
    Sub J1_ГоловнеВікноПоказуєПрофільІЗберігаєРозташування()
        НаUI(Sub()
                 Dim f As Freelancehunt.MDIForm = MyProject.Forms.MDIForm
                 f.Show()
                 ' The expected rating, project count and login are the profile values the test
                 ' server serves for my/profile.
                 Assert.Equal("512", f.rating.Text)
                 Assert.Equal("25", f.completed_projects.Text)
                 Assert.True(f.view_count.Visible)
                 Assert.Equal("ivan_petrenko", Glb.Login)
                 f.Size = New Drawing.Size(700, 500)
                 f.Close()
                 ' Closing the main window must write its size to WindowSize.
                 Assert.Equal(New Drawing.Size(700, 500), MySettings.Default.WindowSize)
                 ' After the first window is disposed, the default instance property creates a new
                 ' form, which must restore the saved size.
                 Dim наступне As Freelancehunt.MDIForm = MyProject.Forms.MDIForm
                 наступне.Show()
                 Assert.Equal(New Drawing.Size(700, 500), наступне.Size)
                 наступне.МояСпеціалізаціяToolStripMenuItem.PerformClick()
                 Dim спеціалізація As Form = MyProject.Forms.FormSpecialization
                 наступне.Close()
                 ' Closing the MDI parent closes and disposes the child opened from its menu.
                 Assert.True(спеціалізація.IsDisposed)
             End Sub)
    End Sub

    <Fact>
    Sub J3_МоваAPIЙдеВЗаголовкуAcceptLanguage()
        НаUI(Sub()
                 Dim f As Freelancehunt.MDIForm = MyProject.Forms.MDIForm
                 f.Show()
                 ' Switching the API language must change the Accept-Language header of the next
                 ' request, which the server log shows last.
                 f.en.PerformClick()
                 FreelancehuntAPI.MyProfile()
                 f.uk.PerformClick()
                 FreelancehuntAPI.MyProfile()
                 Dim рядки As List(Of String) = Запити()
                 Assert.Equal("GET /v2/my/profile en", рядки(рядки.Count - 2))
                 Assert.Equal("GET /v2/my/profile uk", рядки.Last())
                 ' A start that saves its settings with no language chosen, then the next start; a chosen language stays.
                 ' Mono's settings provider names the user.config it keeps.
                 Dim файл As String = GetType(System.Configuration.LocalFileSettingsProvider).Assembly.GetType("System.Configuration.CustomizableFileSettingsProvider").GetProperty("UserLocalFullPath", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing)
                 ' With the file gone, a new MySettings reads only defaults.
                 IO.File.Delete(файл)
                 Dim перший As New MySettings
                 Assert.Equal("uk", перший.APILang)
                 перший.Save()
                 ' Saving the default language and loading again must still give "uk", which
                 ' relies on the SettingsLoaded handler restoring the default from an empty value.
                 Assert.Equal("uk", New MySettings().APILang)
                 Dim другий As New MySettings With {.APILang = "en"}
                 другий.Save()
                 ' A language chosen by the user must survive a save and reload.
                 Assert.Equal("en", New MySettings().APILang)
             End Sub)
    End Sub

    <Fact>
    Sub J4_ВибраніВікнаВідкриваютьсяПриНаступномуЗапуску()
        НаUI(Sub()
                 Dim f As Freelancehunt.MDIForm = MyProject.Forms.MDIForm
                 f.Show()
                 f.ПошукToolStripMenuItem1.PerformClick()
                 ' These checkable items choose windows for the next start, unlike the J5 items
                 ' that open a window at once.
                 f.ЛистуванняToolStripMenuItem1.PerformClick()
                 f.Close()
                 MyProject.Forms.MDIForm.Show()
                 Assert.True(MyProject.Forms.Form1.Visible)
                 ' Reopening the main window must reopen both chosen windows and show the search
                 ' item as checked.
                 Assert.True(MyProject.Forms.Threads.Visible)
                 Assert.True(MyProject.Forms.MDIForm.ПошукToolStripMenuItem1.Checked)
                 MyProject.Forms.MDIForm.ПошукToolStripMenuItem1.PerformClick()
                 Assert.False(MySettings.Default.fw)
                 Assert.True(MySettings.Default.mw)
                 ' Unchecking the search item must turn fw off while mw stays on; sw is expected
                 ' off throughout.
                 Assert.False(MySettings.Default.sw)
             End Sub)
    End Sub

    <Fact>
    Sub J5_ВікнаРозташовуютьсяКаскадомГоризонтальноІВертикально()
        НаUI(Sub()
                 Dim f As Freelancehunt.MDIForm = MyProject.Forms.MDIForm
                 f.Show()
                 f.ПошукToolStripMenuItem.PerformClick()
                 f.ЛистуванняToolStripMenuItem.PerformClick()
                 Dim a As Form = MyProject.Forms.Form1, b As Form = MyProject.Forms.Threads
                 ' Vertical tiling places windows side by side: equal Top, different Left.
                 f.ВертикальноToolStripMenuItem.PerformClick()
                 Assert.Equal(a.Top, b.Top)
                 Assert.NotEqual(a.Left, b.Left)
                 ' Horizontal tiling stacks them: equal Left, different Top.
                 f.ГоризонтальноToolStripMenuItem.PerformClick()
                 Assert.Equal(a.Left, b.Left)
                 Assert.NotEqual(a.Top, b.Top)
                 ' Cascade shifts each window in both directions.
                 f.КаскадToolStripMenuItem.PerformClick()
                 Assert.NotEqual(a.Left, b.Left)
                 Assert.NotEqual(a.Top, b.Top)
             End Sub)
    End Sub

    <Fact>
    Sub J6_J8_J9_CtrlЦифраВідкриваєВікно()
        НаUI(Sub()
                 Dim f As Freelancehunt.MDIForm = MyProject.Forms.MDIForm
                 f.Show()
                 ' ProcessCmdKey is protected, so it is reached through reflection.
                 Dim клавіші = GetType(Form).GetMethod("ProcessCmdKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                 For Each цифра As Keys In {Keys.D1, Keys.D2, Keys.D3}
                     ' &H100 is WM_KEYDOWN; True means the form handled the key combination.
                     Assert.True(клавіші.Invoke(f, {Message.Create(f.Handle, &H100, IntPtr.Zero, IntPtr.Zero), Keys.Control Or цифра}))
                 Next
                 Assert.True(MyProject.Forms.Form1.Visible)
                 Assert.True(MyProject.Forms.FormSpecialization.Visible)
                 ' Between them, Ctrl+1, Ctrl+2 and Ctrl+3 must open all three windows.
                 Assert.True(MyProject.Forms.Threads.Visible)
             End Sub)
    End Sub

    <Fact>
    Sub J16_ПеревіркаЗТреюПовідомляєЛишеПроЗміненуСтрічку()
        НаUI(Sub()
                 Dim f As Freelancehunt.MDIForm = MyProject.Forms.MDIForm
                 f.Show()
                 FreelancehuntAPI.ThreadMessagesMarkAsRead("201")
                 Dim сповіщення As New List(Of String)
                 AddHandler f.NotifyIcon1.BalloonTipShown, Sub() сповіщення.Add("показано")
                 ' The first check from the tray menu must show a balloon and store a non-empty
                 ' feed_hash.
                 f.ToolStripMenuItem1.PerformClick()
                 Assert.NotEmpty(сповіщення)
                 Assert.NotEqual("", MySettings.Default.feed_hash)
                 сповіщення.Clear()
                 Запити()
                 f.ToolStripMenuItem1.PerformClick()
                 Assert.Contains("GET /v2/my/feed uk", Запити())
                 ' The feed is fetched again, but with the same content no balloon may appear.
                 Assert.Empty(сповіщення)
             End Sub)
    End Sub

    <Fact>
    Sub J17_ПроПрограмуТаКлавіатурніКомбінації()
        НаUI(Sub()
                 Dim f As Freelancehunt.MDIForm = MyProject.Forms.MDIForm
                 f.Show()
                 Dim заголовок As String = Nothing, комбінації As String = Nothing
                 КолиВідкриється(Function(x) TypeOf x Is Freelancehunt.FormAbout, Sub(x)
                                                                                     заголовок = DirectCast(x, Freelancehunt.FormAbout).Label1.Text
                                                                                     DirectCast(x, Freelancehunt.FormAbout).OK_Button.PerformClick()
                                                                                 End Sub)
                 f.ПроПрограмуToolStripMenuItem.PerformClick()
                 Assert.Equal(MyProject.Application.Info.Title, заголовок)
                 Assert.NotEmpty(заголовок)
                 КолиВідкриється(Function(x) TypeOf x Is Freelancehunt.KeyForm, Sub(x)
                                                                                   комбінації = DirectCast(x, Freelancehunt.KeyForm).Label1.Text
                                                                                   x.Close()
                                                                               End Sub)
                 f.КлавіатурніКомбінаціToolStripMenuItem.PerformClick()
                 ' The keyboard help must list the Ctrl + 3 combination tested in J6.
                 Assert.Contains("Ctrl + 3", комбінації)
             End Sub)
    End Sub

    <Fact>
    Sub J18_ТрейХоваєІПоказуєВікнаТаЗавершуєПрограму()
        НаUI(Sub()
                 Dim f As Freelancehunt.MDIForm = MyProject.Forms.MDIForm
                 f.Show()
                 f.ПошукToolStripMenuItem.PerformClick()
                 ' Skill count after the first load, compared once the window comes back.
                 Dim навичок As Integer = MyProject.Forms.Form1.ListView2.Items.Count
                 Запити()
                 Dim подвійний = GetType(Freelancehunt.MDIForm).GetMethod("NotifyIcon1_DoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                 подвійний.Invoke(f, {f.NotifyIcon1, EventArgs.Empty})
                 Assert.False(f.Visible)
                 Assert.False(MyProject.Forms.Form1.Visible)
                 подвійний.Invoke(f, {f.NotifyIcon1, EventArgs.Empty})
                 Assert.True(f.Visible)
                 ' The search window may reappear only after the call returns, hence the wait
                 ' instead of a direct check.
                 Assert.True(Чекати(Function() MyProject.Forms.Form1.Visible, 3000))
                 Assert.Equal(навичок, MyProject.Forms.Form1.ListView2.Items.Count)
                 ' Same skill count and no new requests show that showing again doesn't reload the
                 ' search window.
                 Assert.Empty(Запити())
                 f.Size = New Drawing.Size(640, 480)
                 f.ToolStripMenuItem2.PerformClick()
                 Assert.False(f.Visible)
                 ' The exit item must hide the window and still save its last size.
                 Assert.Equal(New Drawing.Size(640, 480), MySettings.Default.WindowSize)
             End Sub)
    End Sub

    <Fact>
    Sub J19_НедоступнийСерверДаєСповіщенняБезЗапиту()
        НаUI(Sub()
                 Dim сповіщення As New List(Of String)
                 AddHandler FreelancehuntAPI.ПоказатиСповіщенняЧерезNotifyIcon, Sub(t, title, text, icon) сповіщення.Add(text)
                 ' Nothing is expected to listen on loopback port 9, so the connection fails.
                 MySettings.Default("APIUrl") = "http://127.0.0.1:9/v2/"
                 Assert.Null(FreelancehuntAPI.CreateRequest("my/profile", "GET"))
                 ' Single fails unless exactly one notification was raised.
                 Assert.Contains("недоступний", сповіщення.Single())
             End Sub)
    End Sub

    <Fact>
    Sub J19_СповіщенняФоновогоЗапитуПоказуєтьсяВПотоціВікна()
        НаUI(Sub()
                 Dim f As Freelancehunt.MDIForm = MyProject.Forms.MDIForm
                 f.Show()
                 MySettings.Default("APIUrl") = "http://127.0.0.1:9/v2/"
                 ' Opening the messaging window starts a request that fails against the dead
                 ' address.
                 f.ЛистуванняToolStripMenuItem.PerformClick()
                 Dim кулька As Form = Nothing
                 Assert.True(Чекати(Function()
                                        кулька = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.GetType().Name.Contains("Balloon"))
                                        Return кулька IsNot Nothing
                                    End Function))
                 ' False means the balloon was created on the window's thread, not on the thread
                 ' of the background request.
                 Assert.False(кулька.InvokeRequired)
             End Sub)
    End Sub

    <Fact>
    Sub J19_ВідмоваСервераДаєСповіщенняІNothing()
        НаUI(Sub()
                 Dim сповіщення As New List(Of String)
                 AddHandler FreelancehuntAPI.ПоказатиСповіщенняЧерезNotifyIcon, Sub(t, title, text, icon) сповіщення.Add(text)
                 Assert.Null(FreelancehuntAPI.ЗавантажитиДаніПроВказанеОголошення("999"))
                 ' An unknown project id gives a 404, reported in one notification, and the call
                 ' returns Nothing.
                 Assert.Contains("404", сповіщення.Single())
                 ЗберегтиКлюч("wrong-key")
                 Assert.Null(FreelancehuntAPI.MyProfile())
                 ' The test server answers 401 when the Bearer key differs from its own.
                 Assert.Contains("401", сповіщення.Last())
                 Dim f As New Freelancehunt.FormWithProjectDescription("999")
                 ' A project that fails to load leaves the new description form already disposed,
                 ' the case ВідкритиОголошення checks before Show.
                 Assert.True(f.IsDisposed)
             End Sub)
    End Sub
End Class
