Imports System.IO
Imports System.Runtime.Serialization.Json

''' <summary>
''' Form that lists message threads in a tree, shows one thread's messages in WebBrowser1 and sends
''' replies. BackgroundWorker1 fetches the thread list, its completion handler deserializes it into
''' objThreads, and ВпорядкуватиThreads rebuilds the tree from that cache. Each thread node carries
''' the thread id in both Name and Tag, so Nodes.Find(id, True) can reach every node of a thread.
''' idВибраногоTreeNode links the tree selection to the context menu items and to sending.
''' </summary>
Public Class Threads
    ''' <summary>
    ''' Id of the thread last picked in the tree by click or key. It is reset to empty on each
    ''' reload, and the menu handlers and ВідправитиПовідомлення read it as their target.
    ''' </summary>
    Private idВибраногоTreeNode$
    ''' <summary>
    ''' Used only by the grouped layout. It maps each sender login to that sender's threads and is
    ''' cleared at the start of each rebuild.
    ''' </summary>
    Private dic As New Generic.Dictionary(Of String, Generic.List(Of MyJSON.Threads.ThreadObjectClass))
    ''' <summary>
    ''' Stays Nothing until the first successful load, which is why the handlers test it before
    ''' looping.
    ''' </summary>
    Private objThreads As MyJSON.Threads.Threads
    Public Sub New()
        Font = SystemFonts.IconTitleFont
        InitializeComponent()

        ' Re-applies the system icon-title font when the Window category of user preferences
        ' changes, so the form follows the system setting after construction too.
        AddHandler Microsoft.Win32.SystemEvents.UserPreferenceChanged, AddressOf UserPreferenceChanged_Event_handler
        MdiParent = MDIForm
    End Sub
    Private Sub UserPreferenceChanged_Event_handler(ByVal sender As Object, ByVal e As Microsoft.Win32.UserPreferenceChangedEventArgs)
        If e.Category = Microsoft.Win32.UserPreferenceCategory.Window Then
            Font = SystemFonts.IconTitleFont
        End If
    End Sub
    ''' <summary>
    ''' Builds one of two layouts, chosen by My.Settings.threads_by_subject. The first is a flat
    ''' list of threads, each with the other participant's login as a child. The second has one top
    ''' node per sender login with its threads as children. It returns at once before any list has
    ''' loaded.
    ''' </summary>
    Private Sub ВпорядкуватиThreads()
        If IsNothing(objThreads) Then Exit Sub
        Dim i%, j%
        With TreeView1
            .UseWaitCursor = True
            ' BeginUpdate and EndUpdate bracket the rebuild so the tree does not repaint for every
            ' added node.
            .BeginUpdate()
            .Nodes.Clear()
        End With
        dic.Clear()
        If My.Settings.threads_by_subject Then
            For i = 0 To objThreads.data.Count - 1
                Dim n = New TreeNode(IIf(String.IsNullOrEmpty(objThreads.data(i).attributes.subject), "Без теми", objThreads.data(i).attributes.subject))
                With n
                    ' Tag is what the click and key handlers read. Name is what Nodes.Find matches
                    ' when deleting, marking as read or bolding on a new message.
                    .Tag = objThreads.data(i).id
                    .Name = objThreads.data(i).id
                    .ContextMenuStrip = ContextMenuStrip1
                End With
                If objThreads.data(i).attributes.is_unread Then n.NodeFont = New Font(TreeView1.Font, FontStyle.Bold)
                If Not IsNothing(objThreads.data(i).attributes.participants) Then
                    Dim s$
                    ' Picks the participant who is not the current user. Because "to" is checked
                    ' after "from", the "to" login wins when both differ from Glb.Login. When both
                    ' equal it, no child node is added.
                    If objThreads.data(i).attributes.participants.from.login <> Glb.Login Then
                        s = objThreads.data(i).attributes.participants.from.login
                    End If
                    If objThreads.data(i).attributes.participants.to.login <> Glb.Login Then
                        s = objThreads.data(i).attributes.participants.to.login
                    End If
                    If Not String.IsNullOrEmpty(s) Then
                        Dim вузолУчасника = New TreeNode(s)
                        n.Nodes.Add(вузолУчасника)
                    End If
                End If
                TreeView1.Nodes.Add(n)
            Next
        Else
            ' The first pass creates an empty list per distinct sender login, so the second pass
            ' can index dic directly without a missing-key error. Threads without participants are
            ' skipped in both passes and so are absent from this layout.
            For i = 0 To objThreads.data.Count - 1
                If IsNothing(objThreads.data(i).attributes.participants) Then Continue For
                If Not dic.ContainsKey(objThreads.data(i).attributes.participants.from.login) Then _
                    dic.Add(objThreads.data(i).attributes.participants.from.login, New Generic.List(Of MyJSON.Threads.ThreadObjectClass))
            Next
            For j = 0 To objThreads.data.Count - 1
                If IsNothing(objThreads.data(j).attributes.participants) Then Continue For
                If dic(objThreads.data(j).attributes.participants.from.login).Contains(objThreads.data(j)) Then Continue For
                dic(objThreads.data(j).attributes.participants.from.login).Add(objThreads.data(j))
            Next
            For Each kvp As KeyValuePair(Of String, Generic.List(Of MyJSON.Threads.ThreadObjectClass)) In dic
                ' Group nodes get no Tag or Name, so Nodes.Find by thread id never matches them. A
                ' group turns bold when any of its threads is unread.
                Dim вузолУчасника = New TreeNode(kvp.Key)
                If kvp.Value.Count > 0 Then
                    For Each val As MyJSON.Threads.ThreadObjectClass In kvp.Value
                        Dim вузолПереписки = New TreeNode(IIf(String.IsNullOrEmpty(val.attributes.subject), "Без теми", val.attributes.subject))
                        With вузолПереписки
                            .Tag = val.id
                            .Name = val.id
                            .ContextMenuStrip = ContextMenuStrip1
                        End With
                        If val.attributes.is_unread Then
                            вузолУчасника.NodeFont = New Font(TreeView1.Font, FontStyle.Bold)
                            вузолПереписки.NodeFont = New Font(TreeView1.Font, FontStyle.Bold)
                        End If
                        вузолУчасника.Nodes.Add(вузолПереписки)
                    Next
                End If
                TreeView1.Nodes.Add(вузолУчасника)
            Next
        End If
        TreeView1.EndUpdate()
        TreeView1.UseWaitCursor = False
    End Sub
    Private Sub Threads_Load(sender As Object, e As EventArgs) Handles Me.Load
        Button1.Text = "&Відправити" & vbNewLine & "Ctrl + Enter"
        CheckBox1.Checked = My.Settings.threads_by_subject
        ' The IsBusy check is needed because RunWorkerAsync throws while the worker is still
        ' running.
        If Not BackgroundWorker1.IsBusy Then BackgroundWorker1.RunWorkerAsync()
        AddHandler Glb.ЄНовіПовідомлення, AddressOf ЗреагуватиНаНовеПовідомлення
    End Sub
    ''' <summary>
    ''' Handling Click rather than CheckedChanged keeps the programmatic Checked assignment in Load
    ''' from triggering this. The layout is rebuilt from the cached objThreads without fetching
    ''' again.
    ''' </summary>
    Private Sub CheckBox1_Click(sender As Object, e As EventArgs) Handles CheckBox1.Click
        My.Settings.threads_by_subject = DirectCast(sender, CheckBox).Checked
        ВпорядкуватиThreads()
    End Sub
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Runs off the UI thread and only hands the raw JSON text to RunWorkerCompleted.
        e.Result = FreelancehuntAPI.ThreadsList()
    End Sub
    ''' <summary>
    ''' Runs on the UI thread. On an error or an empty response the tree keeps its previous
    ''' contents. Otherwise the selection is cleared, since the old id may be absent from the new
    ''' list, and the tree is rebuilt.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message, "Freelancehunt", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
        End If
        Dim s$ = e.Result
        If String.IsNullOrEmpty(s) Then Exit Sub
        Dim ser = New DataContractJsonSerializer(GetType(MyJSON.Threads.Threads))
        objThreads = ser.ReadObject(New MemoryStream(System.Text.Encoding.UTF8.GetBytes(s)))
        idВибраногоTreeNode = String.Empty
        ВпорядкуватиThreads()
    End Sub
    Private Sub ЗавантажитиF1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ЗавантажитиF1ToolStripMenuItem.Click
        If BackgroundWorker1.IsBusy Then Exit Sub
        BackgroundWorker1.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' Fetches one thread's messages synchronously on the UI thread, renders each as an HTML table
    ''' and replaces the whole browser document. The raw JSON is also written to rad22.json in the
    ''' temp folder, overwriting any earlier copy.
    ''' </summary>
    Private Sub ThreadMessagesList(id$)
        If String.IsNullOrEmpty(id) Then Exit Sub
        Dim html$
        Dim s$ = FreelancehuntAPI.ThreadMessagesList(id)
        If String.IsNullOrEmpty(s) Then Exit Sub
        My.Computer.FileSystem.WriteAllText(IO.Path.Combine(IO.Path.GetTempPath, "rad22.json"), s, False)
        Dim ser = New DataContractJsonSerializer(GetType(MyJSON.Threads.Messages))
        Dim повідомлення As MyJSON.Threads.Messages = ser.ReadObject(New MemoryStream(System.Text.Encoding.UTF8.GetBytes(s)))
        повідомлення.data.Reverse()
        For j = 0 To повідомлення.data.Count - 1
            With повідомлення.data(j).attributes
                Dim fd$ = .posted_at
                Dim dt As DateTime
                ' posted_at is shown as received unless DateTime.TryParse accepts it, in which
                ' case it is reformatted with the current culture.
                If DateTime.TryParse(.posted_at, dt) Then
                    fd = dt.ToString()
                End If
                ' Other people's messages show the sender login on the left, and the user's own
                ' show "Я" instead. The login and date are escaped, while message_html is inserted
                ' as is, with only its newlines turned into <BR>.
                If .participants.from.login <> Glb.Login Then
                    html += "<TABLE width='100%' cellspacing=0><TBODY><TR bgcolor='#EEEFE1'><TD align=left><TT>" & ЗамінитиЗарезервованіВHTMLСимволи(.participants.from.login) & "</TT></TD><TD align=right><TT>" & ЗамінитиЗарезервованіВHTMLСимволи(fd) & "</TT></TD></TR><TR><TD colspan=2>" & .message_html.Replace(Environment.NewLine, "<BR>") & "</TD></TR></TBODY></TABLE>"
                Else
                    html += "<TABLE width='100%'><TBODY><TR bgcolor='#EEEFE1'><TD align=center>Я</TD><TD align=right><TT>" & ЗамінитиЗарезервованіВHTMLСимволи(fd) & "</TT></TD></TR><TR><TD colspan=2>" & .message_html.Replace(Environment.NewLine, "<BR>") & "</TD></TR></TBODY></TABLE>"
                End If
            End With
        Next
        ' The hidden OBJECT with id threadid stores the displayed thread id in its name attribute.
        ' BackgroundWorker2_RunWorkerCompleted compares against it before appending a sent reply.
        WebBrowser1.DocumentText = "<OBJECT style='display:none' id=threadid name=""" & ЗамінитиЗарезервованіВHTMLСимволи(id) & """></OBJECT>" & html
    End Sub
    Private Sub TreeView1_KeyUp(sender As Object, e As KeyEventArgs) Handles TreeView1.KeyUp
        Dim tw = DirectCast(sender, TreeView)
        If IsNothing(tw.SelectedNode) Then Exit Sub
        ' Any key records the selection first. On a group node Tag is Nothing, so the called
        ' methods return at their empty-id check.
        idВибраногоTreeNode = tw.SelectedNode.Tag
        If e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.None Then
            ThreadMessagesList(tw.SelectedNode.Tag)
        End If
        If e.KeyCode = Keys.Delete AndAlso e.Modifiers = Keys.None Then
            ThreadMessagesDelete(tw.SelectedNode.Tag, tw.SelectedNode.Text)
        End If

    End Sub
    Private Sub TreeView1_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        Dim h = TreeView1.HitTest(e.X, e.Y)
        If Not IsNothing(h) Then
            ' Only clicks on the label count. Left opens the thread and middle deletes it, while a
            ' right click just records the id that the context menu then uses.
            If h.Location <> TreeViewHitTestLocations.Label Then Exit Sub
            If IsNothing(e.Node) Then Exit Sub
            idВибраногоTreeNode = e.Node.Tag
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ThreadMessagesList(e.Node.Tag)
            End If
            If e.Button = Windows.Forms.MouseButtons.Middle Then
                ThreadMessagesDelete(e.Node.Tag, e.Node.Text)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Asks for confirmation with the node text or subject as the caption, then deletes on the
    ''' server. Only on success is the cached entry removed along with every tree node named by the
    ''' id.
    ''' </summary>
    Private Sub ThreadMessagesDelete(id$, t$)
        If String.IsNullOrEmpty(id) Then Exit Sub
        If MessageBox.Show("Видалити?", t, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> DialogResult.Yes Then Exit Sub
        If FreelancehuntAPI.ThreadMessagesDelete(id) Then
            ' Walks backwards so RemoveAt cannot shift entries not yet visited, and stops at the
            ' first match.
            For j = objThreads.data.Count - 1 To 0 Step -1
                If objThreads.data(j).id = id Then
                    objThreads.data.RemoveAt(j)
                    For Each n As TreeNode In TreeView1.Nodes.Find(id, True)
                        n.Remove()
                    Next
                    Exit For
                End If
            Next
        End If
    End Sub
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Dim cms = DirectCast(sender, ContextMenuStrip)
        If IsNothing(cms.SourceControl) Then Exit Sub
        ' The mark-as-read item is visible by default. It is hidden only when the selected thread
        ' is found in the cache and is already read.
        ToolStripMenuItem2.Visible = True
        If String.IsNullOrEmpty(idВибраногоTreeNode) Then Exit Sub
        If objThreads Is Nothing Then Exit Sub
        For i = 0 To objThreads.data.Count - 1
            If objThreads.data(i).id = idВибраногоTreeNode AndAlso Not objThreads.data(i).attributes.is_unread Then
                ToolStripMenuItem2.Visible = False
                Exit For
            End If
        Next
    End Sub
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        If String.IsNullOrEmpty(idВибраногоTreeNode) Then Exit Sub
        If objThreads Is Nothing Then Exit Sub
        For i = 0 To objThreads.data.Count - 1
            If objThreads.data(i).id = idВибраногоTreeNode Then
                ThreadMessagesDelete(idВибраногоTreeNode, objThreads.data(i).attributes.subject)
                Exit For
            End If
        Next
    End Sub
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        If String.IsNullOrEmpty(idВибраногоTreeNode) Then Exit Sub
        If objThreads Is Nothing Then Exit Sub
        For i = 0 To objThreads.data.Count - 1
            If objThreads.data(i).id = idВибраногоTreeNode Then
                If FreelancehuntAPI.ThreadMessagesMarkAsRead(idВибраногоTreeNode) Then
                    ' The local flag and the font change only after the server call reports
                    ' success, keeping the tree and the cache in step with the server.
                    objThreads.data(i).attributes.is_unread = False
                    For Each n As TreeNode In TreeView1.Nodes.Find(idВибраногоTreeNode, True)
                        n.NodeFont = New Font(TreeView1.Font, FontStyle.Regular)
                    Next
                End If
                Exit For
            End If
        Next
    End Sub
    Private Sub НаписатиПідтримціToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles НаписатиПідтримціToolStripMenuItem.Click
        ' Shows SupportForm or brings it forward, then restores it if minimized.
        If SupportForm.Visible Then
            SupportForm.BringToFront()
        Else
            SupportForm.Show()
        End If
        If SupportForm.WindowState = FormWindowState.Minimized Then
            SupportForm.WindowState = FormWindowState.Normal
        End If
    End Sub
    Private Sub BackgroundWorker2_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        ' e.Argument is the two-item array built in ВідправитиПовідомлення: thread id first, then
        ' text. The result is treated as the id of the thread that received the message.
        e.Result = FreelancehuntAPI.AddMessageToTheThread(e.Argument(0), e.Argument(1))
    End Sub
    Private Sub BackgroundWorker2_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message, "Freelancehunt", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim id$ = e.Result
        ' Appends the sent text locally instead of reloading the thread. This happens only when
        ' the returned id is non-empty and matches the threadid marker, so a reply to a thread no
        ' longer on screen is not drawn into the wrong conversation.
        If Not String.IsNullOrEmpty(id) AndAlso Not IsNothing(WebBrowser1.Document) AndAlso Not IsNothing(WebBrowser1.Document.GetElementById("threadid")) AndAlso WebBrowser1.Document.GetElementById("threadid").GetAttribute("name") = id Then
            Dim тіло = WebBrowser1.Document.Body
            тіло.InnerHtml = тіло.InnerHtml & "<TABLE width='100%'><TBODY><TR bgcolor='#EEEFE1'><TD align=center>Я</TD><TD align=right><TT>" & System.DateTime.Now.ToString & "</TT></TD></TR><TR><TD colspan=2><P>" & ЗамінитиЗарезервованіВHTMLСимволи(ExtTextBox1.Text) & "</P></TD></TR></TBODY></TABLE>"
            ПрокрутитиОбговоренняДоНайновішогоПовідомлення()
            ' The input is cleared only on this path, so on a mismatch or an empty result the
            ' typed text stays in the box.
            ExtTextBox1.ResetText()
        End If
    End Sub
    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        ПрокрутитиОбговоренняДоНайновішогоПовідомлення()
    End Sub
    Private Sub ПрокрутитиОбговоренняДоНайновішогоПовідомлення()
        ' Brings the last element of the body into view aligned to the bottom, so the newest
        ' message is visible after a load or an append.
        WebBrowser1.Document.Body.All(WebBrowser1.Document.Body.All.Count - 1).ScrollIntoView(False)
    End Sub
    Private Sub ExtTextBox1_CtrlEnterEvent(sender As Object, e As EventArgs) Handles ExtTextBox1.CtrlEnterEvent
        ВідправитиПовідомлення()
    End Sub
    Private Sub ВідправитиПовідомлення()
        ' The thread and the text are read here, on the UI thread, for the worker.
        If Not BackgroundWorker2.IsBusy Then BackgroundWorker2.RunWorkerAsync({idВибраногоTreeNode, ExtTextBox1.Text})
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ВідправитиПовідомлення()
    End Sub
    ''' <summary>
    ''' Handler for Glb.ЄНовіПовідомлення. It bolds every node named by the id, which means only
    ''' thread nodes and never group nodes.
    ''' </summary>
    Private Sub ЗреагуватиНаНовеПовідомлення(id As String)
        For Each n As TreeNode In TreeView1.Nodes.Find(id, True)
            n.NodeFont = New Font(TreeView1.Font, FontStyle.Bold)
        Next
    End Sub
    Private Sub ПереглянутиНаFreelancehuntToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ПереглянутиНаFreelancehuntToolStripMenuItem.Click
        If String.IsNullOrEmpty(idВибраногоTreeNode) Then Exit Sub
        If objThreads Is Nothing Then Exit Sub
        For i = 0 To objThreads.data.Count - 1
            If objThreads.data(i).id = idВибраногоTreeNode Then
                ' Opens the selected thread's links.self.web address through Glb.OpenInBrowser.
                Glb.OpenInBrowser(objThreads.data(i).links.self.web)
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns empty for Nothing or empty input. "&amp;" is replaced first so the entities added by
    ''' later replacements are not escaped again. For example, "a&lt;b &amp; c" becomes "a&amp;lt;b
    ''' &amp;amp; c" rather than "a&amp;amp;lt;b …". Newlines become &lt;BR&gt;.
    ''' </summary>
    Private Function ЗамінитиЗарезервованіВHTMLСимволи(текст$) As String
        If String.IsNullOrEmpty(текст) Then Return String.Empty
        Return текст.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;").Replace("""", "&quot;").Replace(ChrW(160), "&nbsp;").Replace("–", "&ndash;").Replace("—", "&mdash;").Replace("©", "&copy;").Replace("®", "&reg;").Replace("™", "&trade;").Replace("≈", "&asymp;").Replace("≠", "&ne;").Replace("£", "&pound;").Replace("€", "&euro;").Replace("°", "&deg;").Replace(Environment.NewLine, "<BR>")
    End Function
End Class
