Imports System.Drawing
Imports Freelancehunt.My

Public Class ЛистуванняTests

    ''' <summary>Opens Листування from the main window's menu and waits for the threads.</summary>
    Private Shared Function Відкрити(за_темами As Boolean) As Freelancehunt.Threads
        ' Written before the menu click, so the window builds its tree in this grouping from the
        ' start.
        MySettings.Default.threads_by_subject = за_темами
        Dim головне As Freelancehunt.MDIForm = MyProject.Forms.MDIForm
        головне.Show()
        головне.ЛистуванняToolStripMenuItem.PerformClick()
        Dim f As Freelancehunt.Threads = MyProject.Forms.Threads
        ' The tree fills after the click returns, so Чекати pumps the UI thread until a first node
        ' appears or 15 seconds pass.
        Assert.True(Чекати(Function() f.TreeView1.Nodes.Count > 0))
        Return f
    End Function

    ''' <summary>The thread's node, at the top by subject or under its participant otherwise.</summary>
    Private Shared Function Вузол(f As Freelancehunt.Threads, id As String) As TreeNode
        ' With searchAllChildren set, Find also looks inside group nodes, so one lookup by Name
        ' key works in both groupings; an absent id yields Nothing.
        Return f.TreeView1.Nodes.Find(id, True).FirstOrDefault()
    End Function

    Private Shared Function Вибрати(f As Freelancehunt.Threads, id As String, Optional клавіша As Keys = Keys.Down) As TreeNode
        ' Selecting and then raising KeyUp on the tree mimics a user pressing клавіша on that
        ' node; the selection is read back after the handler runs.
        f.TreeView1.SelectedNode = Вузол(f, id)
        Натиснути(f.TreeView1, клавіша)
        Return f.TreeView1.SelectedNode
    End Function

    Private Shared Function Документ(f As Freelancehunt.Threads) As String
        ' Before the first navigation the browser has no Document; the empty string lets Чекати
        ' poll with Contains without a null reference.
        Return If(f.WebBrowser1.Document Is Nothing, "", f.WebBrowser1.Document.Body.InnerHtml)
    End Function

    Private Shared Function Тред(id As String) As MyJSON.Threads.ThreadObjectClass
        Dim ser As New Runtime.Serialization.Json.DataContractJsonSerializer(GetType(MyJSON.Threads.Threads))
        ' Reads the list from the server, so tests check what it holds rather than what the tree
        ' shows; an absent id gives Nothing.
        Dim t As MyJSON.Threads.Threads = ser.ReadObject(New IO.MemoryStream(System.Text.Encoding.UTF8.GetBytes(FreelancehuntAPI.ThreadsList())))
        Return t.data.FirstOrDefault(Function(x) x.id = id)
    End Function

    ''' <summary>The node's menu as Windows opens it: Mono's TreeView leaves SourceControl unset.</summary>
    Private Shared Sub ВідкритиМеню(f As Freelancehunt.Threads)
        GetType(ContextMenuStrip).GetMethod("SetSourceControl", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.ContextMenuStrip1, {f.TreeView1})
        f.ContextMenuStrip1.Show(f.TreeView1, Point.Empty)
    End Sub

    Private Shared Function Жирний(n As TreeNode) As Boolean
        ' A node without its own NodeFont inherits the tree's font and counts as regular; bold
        ' marks an unread thread here.
        Return n.NodeFont IsNot Nothing AndAlso n.NodeFont.Bold
    End Function

    <Fact>
    Sub J9_ПерепискиГрупуютьсяТаПоказуютьПовідомлення()
        НаUI(Sub()
                 Dim f As Freelancehunt.Threads = Відкрити(False)
                 Assert.Equal({"olena_k", "petro_s", "ivan_petrenko"}, f.TreeView1.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                 Assert.True(Жирний(f.TreeView1.Nodes(0)))
                 Assert.False(Жирний(f.TreeView1.Nodes(1)))
                 ' OnClick is protected, so reflection raises it as a user click would; the
                 ' setting must follow and the tree regroup by subject.
                 GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.CheckBox1, {EventArgs.Empty})
                 Assert.True(MySettings.Default.threads_by_subject)
                 Assert.Equal({"Сайт для кав'ярні", "Доопрацювання магазину", "Без теми"}, f.TreeView1.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                 ' Under a subject, the participant becomes a child node.
                 Assert.Equal("olena_k", f.TreeView1.Nodes(0).Nodes(0).Text)
                 ' A working folder that can't be written to, as a system drive's root for a user.
                 Dim папка As String = Environment.CurrentDirectory
                 Environment.CurrentDirectory = "/proc"
                 Вибрати(f, "201", Keys.Enter)
                 ' Restored as soon as the key handler returns, so only work started by the
                 ' selection meets the unwritable folder; the messages must still load.
                 Environment.CurrentDirectory = папка
                 Assert.True(Чекати(Function() Документ(f).Contains("Коли зможете")))
                 Dim html As String = Документ(f)
                 Assert.True(html.IndexOf("Вітаю!") < html.IndexOf("Так, готовий") AndAlso html.IndexOf("Так, готовий") < html.IndexOf("Коли зможете"))
                 Assert.Contains(">Я<", html)
             End Sub)
    End Sub

    <Fact>
    Sub J9_ПерепискаБезУчасниківНеЗаважаєГрупуватиЗаУчасниками()
        НаUI(Sub()
                 Dim seed As String = IO.Path.GetTempFileName()
                 ' One thread has no participants at all; ЗапуститиСервер replaces the server
                 ' Підготувати started with one serving this seed.
                 IO.File.WriteAllText(seed, "{""profile"": {""id"": ""1001"", ""type"": ""freelancer"", ""attributes"": {""login"": ""ivan_petrenko""}}, ""threads"": [" &
                     "{""id"": ""301"", ""attributes"": {""subject"": ""Без учасників""}}, " &
                     "{""id"": ""302"", ""attributes"": {""subject"": ""Кошторис"", ""participants"": {""from"": {""login"": ""olena_k""}, ""to"": {""login"": ""ivan_petrenko""}}}}]}")
                 ЗапуститиСервер(Ключ, seed)
                 Dim f As Freelancehunt.Threads = Відкрити(True)
                 Assert.Equal({"Без учасників", "Кошторис"}, f.TreeView1.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                 GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.CheckBox1, {EventArgs.Empty})
                 ' By participant, the thread without participants is dropped rather than breaking
                 ' the grouping.
                 Assert.Equal({"olena_k"}, f.TreeView1.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                 Assert.Equal("Кошторис", f.TreeView1.Nodes(0).Nodes(0).Text)
                 IO.File.Delete(seed)
             End Sub)
    End Sub

    <Fact>
    Sub J10_ПовідомленняВідправляєтьсяCtrlEnter()
        НаUI(Sub()
                 Dim f As Freelancehunt.Threads = Відкрити(True)
                 Вибрати(f, "202", Keys.Enter)
                 Assert.True(Чекати(Function() Документ(f).Contains("кошик")))
                 ' The ampersand tests escaping: the page must show &amp; while the server keeps
                 ' the raw character.
                 f.ExtTextBox1.Text = "Виправив & перевірив"
                 ' ProcessCmdKey is protected, so reflection calls it with an empty Message and
                 ' Ctrl+Enter.
                 GetType(Freelancehunt.ExtTextBox).GetMethod("ProcessCmdKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.ExtTextBox1, {New Message, Keys.Control Or Keys.Enter})
                 Assert.True(Чекати(Function() f.ExtTextBox1.Text = ""))
                 ' The sent text must close the conversation table; case is ignored as the browser
                 ' may change tag case.
                 Assert.EndsWith("Виправив &amp; перевірив</P></TD></TR></TBODY></TABLE>", Документ(f).Trim(), StringComparison.OrdinalIgnoreCase)
                 Assert.Contains("Виправив & перевірив", FreelancehuntAPI.ThreadMessagesList("202"))
             End Sub)
    End Sub

    <Theory, InlineData(True), InlineData(False)>
    Sub J11_ПерепискаВидаляєтьсяЛишеПісляТак(за_темами As Boolean)
        НаUI(Sub()
                 Dim f As Freelancehunt.Threads = Відкрити(за_темами)
                 Відповісти(DialogResult.No)
                 Вибрати(f, "202", Keys.Delete)
                 Assert.NotNull(Вузол(f, "202"))
                 Відповісти(DialogResult.Yes)
                 Вибрати(f, "202", Keys.Delete)
                 Assert.Null(Вузол(f, "202"))
                 ' Only thread 202 may go from the server; 203 must remain.
                 Assert.Null(Тред("202"))
                 Assert.NotNull(Тред("203"))
             End Sub)
    End Sub

    <Theory, InlineData(True), InlineData(False)>
    Sub J12_ПерепискаПозначаєтьсяПрочитаною(за_темами As Boolean)
        НаUI(Sub()
                 Dim f As Freelancehunt.Threads = Відкрити(за_темами)
                 Dim n As TreeNode = Вибрати(f, "201")
                 ВідкритиМеню(f)
                 ' The item must be offered while the selected thread is unread, and hidden once
                 ' it is read.
                 Assert.True(f.ToolStripMenuItem2.Available)
                 f.ContextMenuStrip1.Close()
                 f.ToolStripMenuItem2.PerformClick()
                 Assert.False(Жирний(n))
                 ' Marking read must reach both the node's font and the server's flag.
                 Assert.False(Тред("201").attributes.is_unread)
                 ВідкритиМеню(f)
                 Assert.False(f.ToolStripMenuItem2.Available)
                 f.ContextMenuStrip1.Close()
             End Sub)
    End Sub

    <Fact>
    Sub J13_СторінкаПерепискиВідкриваєтьсяВБраузері()
        НаUI(Sub()
                 Dim f As Freelancehunt.Threads = Відкрити(True)
                 Вибрати(f, "203")
                 f.ПереглянутиНаFreelancehuntToolStripMenuItem.PerformClick()
                 Assert.True(ВідкритоВБраузері("https://freelancehunt.com/mailbox/read/thread/203"))
             End Sub)
    End Sub

    <Fact>
    Sub J14_ЗапитУПідтримкуНадсилаєтьсяЛишеЗаповненим()
        НаUI(Sub()
                 Dim f As Freelancehunt.Threads = Відкрити(True)
                 f.НаписатиПідтримціToolStripMenuItem.PerformClick()
                 Dim s As Freelancehunt.SupportForm = MyProject.Forms.SupportForm
                 s.TextBox1.Text = "Не приходять сповіщення"
                 s.TextBox2.Text = "   "
                 Запити()
                 ' Запити above drained the server log, so Assert.Empty sees only requests from
                 ' this click.
                 s.Button1.PerformClick()
                 ' A body of only spaces keeps the form open.
                 Assert.True(s.Visible)
                 Assert.Empty(Запити())
                 s.TextBox2.Text = "Перестали приходити листи про нові проекти."
                 s.Button1.PerformClick()
                 Assert.False(s.Visible)
                 ' A filled form closes and creates thread 204 to the support login, carrying the
                 ' body.
                 Assert.Equal("support", Тред("204").attributes.participants.to.login)
                 Assert.Contains("Перестали приходити листи", FreelancehuntAPI.ThreadMessagesList("204"))
             End Sub)
    End Sub

    <Theory, InlineData(True), InlineData(False)>
    Sub J15_ТрейПеревіряєНовіПовідомлення(за_темами As Boolean)
        НаUI(Sub()
                 Dim f As Freelancehunt.Threads = Відкрити(за_темами)
                 Dim n As TreeNode = Вузол(f, "201")
                 ' A regular font makes the unread node look read, so the check has to make it
                 ' bold again.
                 n.NodeFont = New Font(f.TreeView1.Font, FontStyle.Regular)
                 Dim нові As New List(Of String)
                 ' Прибрати clears this event by reflection afterwards, so the handler does not
                 ' outlast the test.
                 AddHandler Glb.ЄНовіПовідомлення, Sub(id) нові.Add(id)
                 ' The main window's menu item runs the new-message check, which must report
                 ' thread 201 alone.
                 MyProject.Forms.MDIForm.ToolStripMenuItem1.PerformClick()
                 Assert.Equal({"201"}, нові)
                 Assert.True(Жирний(n))
             End Sub)
    End Sub
End Class
