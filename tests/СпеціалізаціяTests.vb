Imports Freelancehunt.My

Public Class СпеціалізаціяTests

    Private Shared Function Відкрити() As Freelancehunt.FormSpecialization
        Dim f As Freelancehunt.FormSpecialization = MyProject.Forms.FormSpecialization
        f.Show()
        ' The feed loads after Show returns; waiting for exactly four rows means the whole test
        ' feed is in.
        Assert.True(Чекати(Function() f.ListView1.Items.Count = 4))
        Return f
    End Function

    <Fact>
    Sub J6_СтрічкаСпеціалізаціїПозначаєтьсяПрочитаноюІВідкриваєОголошення()
        НаUI(Sub()
                 Dim f As Freelancehunt.FormSpecialization = Відкрити()
                 Dim перший As ListViewItem = f.ListView1.Items(0)
                 Assert.Equal({"Сайт для кав'ярні", "olena_k"}, перший.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(x) x.Text))
                 ' Bold marks rows still flagged new; F2, sent below, must clear the bold here and
                 ' the is_new flags on the server.
                 Assert.True(перший.Font.Bold)
                 Assert.False(f.ListView1.Items(2).Font.Bold)
                 Assert.False(f.ListView1.Items.Cast(Of ListViewItem).Any(Function(x) x.SubItems(1).Text = "freelancehunt"))
                 ' Loading the feed stores its hash in the settings, which Підготувати reset
                 ' before the test.
                 Assert.NotEqual("", MySettings.Default.feed_hash)
                 Натиснути(f, Keys.F2)
                 Assert.False(f.ListView1.Items(0).Font.Bold)
                 Assert.DoesNotContain("""is_new"":true", FreelancehuntAPI.МояСпеціалізація())
                 перший.Selected = True
                 Натиснути(f.ListView1, Keys.Enter)
                 ' Enter on the selected row must open its description window.
                 Assert.Contains(Application.OpenForms.Cast(Of Form), Function(x) x.Text = "Сайт для кав'ярні")
             End Sub)
    End Sub

    <Fact>
    Sub J6_ПосиланняОголошенняВідкриваєтьсяВБраузеріТаКопіюється()
        НаUI(Sub()
                 Dim f As Freelancehunt.FormSpecialization = Відкрити()
                 ' With the second row selected, Ctrl+Enter must open its project page and a plain
                 ' C copy the same link to the clipboard.
                 f.ListView1.Items(1).Selected = True
                 Натиснути(f.ListView1, Keys.Control Or Keys.Enter)
                 Assert.True(ВідкритоВБраузері("https://freelancehunt.com/project/102.html"))
                 Натиснути(f.ListView1, Keys.C)
                 Assert.Equal("https://freelancehunt.com/project/102.html", Clipboard.GetText())
             End Sub)
    End Sub

    <Fact>
    Sub J6_СповіщаєЛишеПроЗміненуСтрічку()
        НаUI(Sub()
                 Dim f As Freelancehunt.FormSpecialization = MyProject.Forms.FormSpecialization
                 Dim сповіщення As Integer
                 ' Attached before Show, so balloons raised by the first load are counted too.
                 AddHandler f.NotifyIcon1.BalloonTipShown, Sub() сповіщення += 1
                 f.Show()
                 Assert.True(Чекати(Function() f.ListView1.Items.Count = 4))
                 Assert.Equal(3, сповіщення)
                 ' A refresh that finds the same feed must raise no new balloon and keep the four
                 ' rows.
                 f.Button1.PerformClick()
                 Почекати()
                 ' Nothing is expected to happen, so Почекати above only pumped for a fixed time.
                 Assert.Equal(3, сповіщення)
                 Assert.Equal(4, f.ListView1.Items.Count)
             End Sub)
    End Sub

    <Fact>
    Sub J6_СтрічкаЩоПрийшлаПідЧасПоказуПоказуєтьсяВся()
        НаUI(Sub()
                 Dim f As Freelancehunt.FormSpecialization = MyProject.Forms.FormSpecialization
                 Dim json As String = FreelancehuntAPI.МояСпеціалізація()
                 ' The next check's feed arrives when two rows of the first are shown.
                 AddHandler f.WebBrowser1.DocumentCompleted,
                     Sub()
                         ' Runs once, when the first load has shown two rows; clearing json
                         ' afterwards stops later DocumentCompleted events from injecting again.
                         If f.ListView1.Items.Count <> 2 OrElse json Is Nothing Then Return
                         Dim прийшла As New ComponentModel.RunWorkerCompletedEventArgs(json, Nothing, False)
                         json = Nothing
                         ' The private completion handler is invoked directly with the same feed
                         ' as Result, as if a second background check finished mid-display.
                         GetType(Freelancehunt.FormSpecialization).GetMethod("bw2_RunWorkerCompleted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f, прийшла})
                     End Sub
                 f.Show()
                 Чекати(Function() json Is Nothing AndAlso f.ListView1.Items.Count = 4)
                 ' Every row of the feed must be shown once, in order, despite the overlap.
                 Assert.Equal({"Сайт для кав'ярні olena_k", "Інтернет-магазин одягу petro_s", "Парсер цін petro_s", "Мобільний застосунок olena_k"},
                              f.ListView1.Items.Cast(Of ListViewItem).Select(Function(x) x.Text & " " & x.SubItems(1).Text))
             End Sub)
    End Sub

    <Fact>
    Sub J19_ЗнятеОголошенняДаєСповіщенняБезВікна()
        НаUI(Sub()
                 Dim f As Freelancehunt.FormSpecialization = Відкрити()
                 Dim сповіщення As New List(Of String)
                 ' Collects notification texts; Прибрати clears this event afterwards.
                 AddHandler FreelancehuntAPI.ПоказатиСповіщенняЧерезNotifyIcon, Sub(t, title, text, icon) сповіщення.Add(text)
                 f.ListView1.Items(3).Selected = True
                 Натиснути(f.ListView1, Keys.Enter)
                 ' Opening the fourth project must give exactly one notification mentioning 404
                 ' and no description window.
                 Assert.Contains("404", сповіщення.Single())
                 Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(x) TypeOf x Is Freelancehunt.FormWithProjectDescription)
             End Sub)
    End Sub

    <Fact>
    Sub J7_ОписОголошенняПоказуєДаніТаВідкриваєСторінки()
        НаUI(Sub()
                 ' The window is built for project 102 and its status strip is compared field by
                 ' field.
                 Dim f As New Freelancehunt.FormWithProjectDescription("102")
                 f.Show()
                 Assert.Equal("Інтернет-магазин одягу", f.Text)
                 Assert.Equal("petro_s", f.ToolStripStatusLabel1.Text)
                 Assert.Equal("12000 UAH", f.ToolStripStatusLabel2.Text)
                 Assert.Equal("Прийом ставок", f.ToolStripStatusLabel3.Text)
                 ' The expected text goes through Date.Parse and ToString, so it follows the
                 ' current culture's format.
                 Assert.Equal(Date.Parse("2026-12-30T18:00:00+02:00").ToString, f.ToolStripStatusLabel4.Text)
                 Assert.Equal("Комісію оплачує виконавець", f.ToolStripStatusLabel6.Text)
                 Assert.True(Чекати(Function() f.WebBrowser1.Document IsNot Nothing AndAlso f.WebBrowser1.Document.Body.InnerText.Contains("Термін — два тижні.")))
                 Натиснути(f, Keys.F1)
                 ' F1 must open the project page and, below, F2 the employer's profile.
                 Assert.True(ВідкритоВБраузері("https://freelancehunt.com/project/102.html"))
                 Натиснути(f, Keys.F2)
                 Assert.True(ВідкритоВБраузері("https://freelancehunt.com/employer/petro_s.html"))
             End Sub)
    End Sub

    <Fact>
    Sub J7_НевідомийСтатусПоказуєтьсяЯкНадіслано()
        НаUI(Sub()
                 ' The labels are already filled by the constructor, so the window is never shown.
                 Dim f As New Freelancehunt.FormWithProjectDescription("105")
                 Assert.Equal("Архів", f.ToolStripStatusLabel3.Text)
                 Assert.Equal("Комісію опплачує замовник", f.ToolStripStatusLabel6.Text)
                 ' A form never shown is not in Application.OpenForms, so Прибрати would not
                 ' dispose it; it is disposed here.
                 f.Dispose()
             End Sub)
    End Sub
End Class
