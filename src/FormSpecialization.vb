' Shows the user's specialization feed in a list and keeps the form in the tray. A
' BackgroundWorker fetches the feed when the form loads, on the timer, from the menu, the button
' or F1. ПеревіритиFeed then parses it and compares an MD5 hash of the messages with the saved one
' to announce new items. Rows are built one at a time: each item's HTML message is loaded into
' WebBrowser1, and its DocumentCompleted handler adds a row and loads the next message, with
' оголошення and індексОголошенняВСписку as the shared state. A user close only hides the form;
' the tray middle click and the exit menu really close it, saving column widths and window
' placement.
Imports System.ComponentModel
Imports System.IO
Imports System.Media
Imports System.Runtime.CompilerServices
Imports System.Runtime.Serialization.Json
Imports System.Security.Cryptography
Imports System.Text
Imports System.Text.RegularExpressions
Imports Freelancehunt.MyJSON.Feed
Imports Freelancehunt.MyJSON.Profiles
Imports Microsoft.Win32

Public Class FormSpecialization
#Region "Задати шрифти і кольори"
    ''' <summary>
    ''' Applies the system message-box font to each top-level control and the status font to the
    ''' status strip; it runs again whenever window preferences change.
    ''' </summary>
    Private Sub ЗадатиШрифтиІКольори()
        Dim ctrl As Control
        For Each ctrl In Me.Controls
            ctrl.Font = SystemFonts.MessageBoxFont
            If TypeOf ctrl Is StatusStrip Then StatusStrip1.Font = SystemFonts.StatusFont
        Next
    End Sub
#End Region
#Region "Конструктор"
    Public Sub New()
        InitializeComponent()
        ЗадатиШрифтиІКольори()
        AddHandler SystemEvents.UserPreferenceChanged, AddressOf UserPreferenceChanged_Event_handler
        ' Needed because closing calls CancelAsync, which throws InvalidOperationException on a
        ' worker that does not support cancellation.
        bw2.WorkerSupportsCancellation = True
    End Sub
#End Region
#Region "Обробити зміну системних налаштувань"
    Private Sub UserPreferenceChanged_Event_handler(ByVal sender As Object, ByVal e As UserPreferenceChangedEventArgs)
        If e.Category = UserPreferenceCategory.Window Then ЗадатиШрифтиІКольори()
    End Sub
#End Region

    Dim WithEvents bw2 As New BackgroundWorker
    ''' <summary>
    ''' Takes the trailing digits of a project link, for example a link ending in /123 gives "123".
    ''' </summary>
    Dim objIdRegExp = New Regex("\d+$", RegexOptions.IgnoreCase)
    ''' <summary>
    ''' Position in оголошення of the message being rendered; ЗреагуватиНаОголошення resets it to 0
    ''' and DocumentCompleted advances it.
    ''' </summary>
    Dim індексОголошенняВСписку As Integer = 0
#Region "Події форми"
    Private Sub FormSpecialization_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AddHandler FreelancehuntAPI.ПоказатиСповіщенняЧерезNotifyIcon, AddressOf ЗреагуватиНаСповіщенняЧерезNotifyIcon
        ' Only Maximized and Normal are restored; the state is saved only while not minimized, so
        ' a minimized state is never stored.
        If My.Settings.WindowState = FormWindowState.Maximized Then Me.WindowState = FormWindowState.Maximized
        If My.Settings.WindowState = FormWindowState.Normal Then
            ' If less than 20% of the saved rectangle lies on any working area, only the size is
            ' restored and the position stays at its default, so the window cannot open
            ' off-screen.
            If IsOnScreen(My.Settings.WindowLocation, My.Settings.WindowSize) Then
                Me.Size = My.Settings.WindowSize
                Me.Location = My.Settings.WindowLocation
            Else
                Me.Size = My.Settings.WindowSize
            End If
        End If
        ' A width setting of -10 leaves the designer width; any other value is the width saved at
        ' closing.
        If My.Settings.ListViewTitle <> -10 Then Me.ListView1.Columns.Item(0).Width = My.Settings.ListViewTitle
        If My.Settings.ListViewName <> -10 Then Me.ListView1.Columns.Item(1).Width = My.Settings.ListViewName
        ЗавантажитиПрофіль()
        ПеревіритиЧиЄновіОголошенняПоСпеціалізації()
    End Sub

    ''' <summary>
    ''' The latest parsed feed, shared by the row-building chain and the click and key handlers;
    ''' Nothing until the first fetch succeeds.
    ''' </summary>
    Dim оголошення As Feed
    ''' <summary>
    ''' Each completed load adds one row: the first link in the rendered message gives the row text
    ''' and the item's ad_url, then the next message is loaded, which raises this event again.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        ' A load left from an earlier feed's chain finds the index past the end of an empty one.
        If індексОголошенняВСписку > оголошення.data.Count - 1 Then
            Exit Sub
        End If
        If IsNothing(WebBrowser1) Then Return
        If IsNothing(WebBrowser1.Document) Then Return
        Dim d As FeedItem = оголошення.data.Item(індексОголошенняВСписку)
        Dim item As New ListViewItem
        ' Items without a sender still get a row, but with empty text and no login column.
        If Not IsNothing(d.attributes.from) Then
            If WebBrowser1.Document.GetElementsByTagName("a").Count > 0 Then
                item.Text = WebBrowser1.Document.GetElementsByTagName("a")(0).InnerText
            Else
                item.Text = WebBrowser1.Document.Body.InnerText
            End If
        End If
        If WebBrowser1.Document.GetElementsByTagName("a").Count > 0 Then
            d.attributes.ad_url = WebBrowser1.Document.GetElementsByTagName("a")(0).GetAttribute("href")
        End If
        ' The click and key handlers use Tag to map a row back to its feed item.
        item.Tag = індексОголошенняВСписку
        If Not IsNothing(d.attributes.from) Then
            If d.attributes.is_new Then
                ' With item style off, only the title column turns bold and the login sub-item
                ' keeps its own regular font.
                item.UseItemStyleForSubItems = False
                item.Font = New Font(ListView1.Font, FontStyle.Bold)
            End If
            item.SubItems.Add(d.attributes.from.login)
        End If
        If IsNothing(ListView1) Then Return
        ListView1.Items.Add(item)
        ' With 3 items, loads at indexes 0, 1 and 2 each add a row; after index 2 the index
        ' returns to 0 and no further load starts.
        If індексОголошенняВСписку + 1 <= оголошення.data.Count - 1 Then
            індексОголошенняВСписку += 1
            WebBrowser1.DocumentText = оголошення.data(індексОголошенняВСписку).attributes.message
        Else
            індексОголошенняВСписку = 0
        End If
    End Sub

    Private Sub ListView1_MouseClick(sender As Object, e As MouseEventArgs) Handles ListView1.MouseClick
        Dim lv As ListView = DirectCast(sender, ListView)
        If lv.SelectedItems.Count <= 0 Then Exit Sub
        ' Right click opens the item's link in the browser; left click runs the same action as
        ' Enter.
        Dim i As Integer = CInt(lv.SelectedItems.Item(0).Tag)
        If e.Button = MouseButtons.Right Then
            OpenInBrowser(оголошення.data(i).attributes.ad_url)
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            ДіяПоНатисненнюНаОголошення(оголошення.data(i))
        End If
    End Sub

    Private Sub ListView1_KeyUp(sender As Object, e As KeyEventArgs) Handles ListView1.KeyUp
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub
        If IsNothing(оголошення) Then Return
        Dim i As Integer = CInt(ListView1.SelectedItems(0).Tag)
        If e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Control Then
            OpenInBrowser(оголошення.data(i).attributes.ad_url)
        ElseIf e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.None Then
            ДіяПоНатисненнюНаОголошення(оголошення.data(i))
        End If
        ' C with any modifiers, or Ctrl+Insert, copies the item's link and plays a sound.
        If e.KeyCode = Keys.C Or (e.KeyCode = Keys.Insert AndAlso e.Modifiers = Keys.Control) Then
            Clipboard.SetText(оголошення.data(i).attributes.ad_url, TextDataFormat.UnicodeText)
            SystemSounds.Asterisk.Play()
        End If
    End Sub

    ''' <summary>
    ''' Items from the "freelancehunt" login open their link; items with a project link open a
    ''' description window for the trailing id; all others open their link.
    ''' </summary>
    Private Sub ДіяПоНатисненнюНаОголошення(o As FeedItem)
        If IsNothing(o) Then Exit Sub
        If Not IsNothing(o.attributes.from) Then
            If o.attributes.from.login.ToLowerInvariant = "freelancehunt" Then
                OpenInBrowser(o.attributes.ad_url)
                Exit Sub
            End If
        End If
        If Not IsNothing(o.links.project) Then
            Dim id As String = String.Empty
            Dim objMatch = objIdRegExp.Match(o.links.project)
            If objMatch.Success Then
                id = objMatch.Value
            End If
            ' A project link that does not end in digits does nothing.
            If String.IsNullOrEmpty(id) Then Return
            Dim f As New FormWithProjectDescription(id)
            ' An empty answer has already closed, and so disposed, the window.
            If Not f.IsDisposed Then f.Show()
        Else
            OpenInBrowser(o.attributes.ad_url)
        End If
    End Sub

    ''' <summary>
    ''' Replaces the feed, clears the rows and starts the render chain with the first message; the
    ''' feed can be empty here when ПеревіритиFeed removed every item, and the list then stays
    ''' empty.
    ''' </summary>
    Private Sub ЗреагуватиНаОголошення(оголошення As Feed, чи_є_нові_оголошення As Boolean)
        Me.оголошення = оголошення
        ' Rows of the new feed start from its first item, also when a chain of the old one ran.
        індексОголошенняВСписку = 0
        With ListView1
            .BeginUpdate()
            .Items.Clear()
            .EndUpdate()
        End With
        If Me.оголошення.data.Count > 0 Then
            WebBrowser1.DocumentText = Me.оголошення.data(0).attributes.message
        End If
    End Sub

    ''' <summary>
    ''' Set only by the tray middle click and the exit menu; until then a user close just hides the
    ''' form.
    ''' </summary>
    Dim really_close As Boolean
    Private Sub FormSpecialization_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closes not started by the user, such as Application.Exit or Windows shutdown, take the
        ' Else branch and save settings.
        If (Not really_close) And e.CloseReason = CloseReason.UserClosing Then
            Me.Hide() 'Запретить пользователю закрывать окно программы и свернуть программу при нажатии на кнопку закрыть
            e.Cancel = True
        Else
            bw2.CancelAsync()
            My.Settings.ListViewTitle = Me.ListView1.Columns.Item(0).Width
            My.Settings.ListViewName = Me.ListView1.Columns.Item(1).Width
            ' When maximized, the saved size and location are the maximized bounds.
            If Me.WindowState <> FormWindowState.Minimized Then
                My.Settings.WindowSize = Me.Size
                My.Settings.WindowLocation = Me.Location
                My.Settings.WindowState = Me.WindowState
            End If
            My.Settings.Save()
            ' Disposing removes the tray icon as the application ends.
            NotifyIcon1.Dispose()
        End If
    End Sub

    'Проверяет находится ли окно на экране, учитывает несколько мониторов
    'MinPercentOnScreen - минимальный процент окна, который должен находиться
    'на экране <1;0>
    Public Function IsOnScreen(RecLocation As Point, RecSize As Size, _
     Optional ByVal MinPercentOnScreen As Double = 0.2) As Boolean

        ' Sums the window's overlap with each screen's working area; for a 1000x500 window with
        ' 150x500 visible, 75000 is less than 500000*0.2 = 100000, so the result is False.
        Dim AreaOnMonitors As Double = 0
        Dim rectWindow As New Rectangle(RecLocation, RecSize)
        Dim rectIntersection As Rectangle

        For Each Scrn As Screen In System.Windows.Forms.Screen.AllScreens
            rectIntersection = Rectangle.Intersect(rectWindow, Scrn.WorkingArea)

            ' Intersect returns an empty rectangle when there is no overlap, so such screens add
            ' nothing.
            If rectIntersection.Width <> 0 And rectIntersection.Height <> 0 Then
                AreaOnMonitors += (rectIntersection.Width * rectIntersection.Height)
            End If
        Next

        Return AreaOnMonitors >= ((rectWindow.Width * rectWindow.Height) * MinPercentOnScreen)

    End Function

    ''' <summary>
    ''' A Nothing value leaves the label as it was; any other value shows it with that text.
    ''' </summary>
    Private Shared Sub ПоказатиЗначення(значення As String, мітка As ToolStripStatusLabel)
        If Not IsNothing(значення) Then
            With мітка
                .Visible = True
                .Text = значення
            End With
        End If
    End Sub

    Private Sub ЗавантажитиПрофіль()
        ЗавантажитиПрофіль(StatusStrip1)
    End Sub

    ''' <summary>
    ''' Fills the status bar's labels, named after the profile's fields, and remembers the login.
    ''' MDIForm uses it for its own status bar.
    ''' </summary>
    Friend Shared Sub ЗавантажитиПрофіль(рядокСтану As StatusStrip)
        ' An empty profile string leaves every label untouched.
        Dim s As String = FreelancehuntAPI.MyProfile
        If String.IsNullOrEmpty(s) Then Exit Sub
        Dim ser As New DataContractJsonSerializer(GetType(MyProfile))
        Dim p As MyProfile = DirectCast(ser.ReadObject(New MemoryStream(Encoding.UTF8.GetBytes(s))), MyProfile)
        If IsNothing(p) Then Exit Sub
        ' The login is stored before any label is filled.
        Glb.Login = p.data.attributes.login
        ' The labels are looked up by name, and each name equals the profile attribute it shows.
        Dim rating = рядокСтану.Items("rating"), rating_position = рядокСтану.Items("rating_position")
        Dim positive_reviews = рядокСтану.Items("positive_reviews"), negative_reviews = рядокСтану.Items("negative_reviews")
        Dim completed_projects = рядокСтану.Items("completed_projects"), success_rate = рядокСтану.Items("success_rate")
        Dim plus_ends_at = рядокСтану.Items("plus_ends_at"), view_count = рядокСтану.Items("view_count")
        ПоказатиЗначення(p.data.attributes.rating, rating)
        ПоказатиЗначення(p.data.attributes.rating_position, rating_position)
        ПоказатиЗначення(p.data.attributes.positive_reviews, positive_reviews)
        ПоказатиЗначення(p.data.attributes.negative_reviews, negative_reviews)
        ПоказатиЗначення(p.data.attributes.completed_projects, completed_projects)
        ПоказатиЗначення(p.data.attributes.success_rate, success_rate)
        If p.data.attributes.is_plus_active Then
            ' The label is shown even if the end date is Nothing; a parseable date is then
            ' rewritten in the local date format, while an unparseable one stays as raw text.
            plus_ends_at.Visible = True
            ПоказатиЗначення(p.data.attributes.plus_ends_at, plus_ends_at)
            If Not IsNothing(p.data.attributes.plus_ends_at) Then
                Dim t As Date
                If Date.TryParse(p.data.attributes.plus_ends_at, t) Then plus_ends_at.Text = t.ToString
            End If
        End If
        ПоказатиЗначення(p.data.attributes.view_count, view_count)
    End Sub

    ''' <summary>
    ''' Toggles the window: a visible minimized form is restored, a visible form is hidden, and a
    ''' hidden form is shown and activated.
    ''' </summary>
    Private Sub NotifyIcon1_DoubleClick(sender As Object, e As EventArgs) Handles NotifyIcon1.DoubleClick
        If Me.Visible And Me.WindowState = FormWindowState.Minimized Then
            ShowWindow(Me.Handle, 9) '9 - из свернутого состояния с разворотом
            Me.Activate()
        ElseIf Me.Visible Then
            Me.Hide()
        ElseIf Not Me.Visible Then
            With Me
                .Show()
                .BringToFront()
                .Activate()
            End With
        End If
    End Sub

    Private Sub NotifyIcon1_MouseUp(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseUp
        ' Marks the close as real so FormClosing saves settings instead of hiding.
        If e.Button = MouseButtons.Middle Then
            really_close = True
            Application.Exit()
        End If
    End Sub


    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        ПеревіритиЧиЄновіОголошенняПоСпеціалізації()
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        really_close = True
        Application.Exit()
    End Sub


    ''' <summary>
    ''' Repeats the fetch; a tick that comes while a fetch runs is ignored.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ПеревіритиЧиЄновіОголошенняПоСпеціалізації()
    End Sub
#End Region
#Region "Пункти меню"
    Private Sub КлючAPIToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles КлючAPIToolStripMenuItem.Click
        ' ShowDialog on a form that is already visible throws, so the visible check avoids that.
        If Not ApiKeyRequestWindow.Visible Then ApiKeyRequestWindow.ShowDialog(Me)
    End Sub

    Private Sub ПроПрограмуToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ПроПрограмуToolStripMenuItem.Click
        If Not FormAbout.Visible Then FormAbout.ShowDialog(Me)
    End Sub

#End Region
#Region "Реагування на повідомлення з  FreelancehuntAPI"


    Private Sub ЗреагуватиНаСповіщенняЧерезNotifyIcon(timeout As Integer, tipTitle As String, tipText As String, tipIcon As ToolTipIcon)
        ' A request in a BackgroundWorker raises the notice on its thread; the balloon is a window,
        ' so it is shown from this form's thread.
        BeginInvoke(Sub() NotifyIcon1.ShowBalloonTip(timeout, tipTitle, tipText, tipIcon))
    End Sub

#End Region

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ПеревіритиЧиЄновіОголошенняПоСпеціалізації()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Only when the API reports success are all rows set to regular font; the is_new flags in
        ' оголошення stay unchanged.
        If ListView1.Items.Count <= 0 Then Exit Sub
        If FreelancehuntAPI.ПозначитиFeedПрочитаним Then
            SystemSounds.Beep.Play()
            If ListView1.Items.Count <= 0 Then Exit Sub
            For i As Integer = 0 To ListView1.Items.Count - 1
                ListView1.Items(i).Font = New Font(ListView1.Font, FontStyle.Regular)
            Next
        End If
    End Sub

    Friend Sub ПеревіритиЧиЄновіОголошенняПоСпеціалізації()
        ' Allows one fetch at a time; requests made while it runs are dropped, not queued.
        If bw2.IsBusy Then Exit Sub
        bw2.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread: an error is shown in a message box, a cancelled run does nothing, and
    ''' otherwise the JSON is parsed and shown.
    ''' </summary>
    Private Sub bw2_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bw2.RunWorkerCompleted
        If Not e.Error Is Nothing Then
            MessageBox.Show(e.Error.Message, "Freelancehunt", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf e.Cancelled Then
            Exit Sub
        Else
            'Есть ли новые объявления
            Dim чи_є_нові_оголошення As Boolean
            ' e.Result holds the JSON string returned by bw2_DoWork.
            If String.IsNullOrEmpty(e.Result.ToString) Then Exit Sub
            Dim f As Feed = ПеревіритиFeed(e.Result.ToString, NotifyIcon1, чи_є_нові_оголошення)
            If IsNothing(f) Then Exit Sub

            If e.Cancelled Then Exit Sub
            ЗреагуватиНаОголошення(f, чи_є_нові_оголошення)
        End If
    End Sub

    ''' <summary>
    ''' Reads the my/feed JSON, tells the user through значок when there are new items, stores the hash and
    ''' returns the feed without the items from "freelancehunt"; Nothing for an empty feed. MDIForm
    ''' uses it with its own tray icon.
    ''' </summary>
    Friend Shared Function ПеревіритиFeed(json As String, значок As NotifyIcon, Optional ByRef чи_є_нові_оголошення As Boolean = False) As Feed
        ' Parses the feed, hashes its messages, signals new items through значок, then drops the
        ' "freelancehunt" items.
        Dim ser As New DataContractJsonSerializer(GetType(Feed))
        Dim f As Feed = DirectCast(ser.ReadObject(New MemoryStream(Encoding.UTF8.GetBytes(json))), Feed)
        If IsNothing(f) Then Return Nothing
        If f.data.Count <= 0 Then Return Nothing
        Dim s As String = String.Empty
        ' The hash covers only the trimmed messages in feed order, so two feeds that differ only
        ' in their is_new flags hash the same.
        For i As Integer = 0 To f.data.Count - 1
            s += Trim(f.data(i).attributes.message)
        Next
        Dim hash As String
        Using md5Hash = MD5.Create()
            Dim bytes As Byte() = md5Hash.ComputeHash(Encoding.Unicode.GetBytes(s))
            Dim sb As New StringBuilder
            For i As Integer = 0 To bytes.Length - 1
                sb.Append(bytes(i).ToString("x2"))
            Next
            hash = sb.ToString
        End Using

        ' With no stored hash, each item marked is_new beeps and shows a balloon.
        If String.IsNullOrEmpty(My.Settings.feed_hash) Then
            For i As Integer = 0 To f.data.Count - 1
                If f.data(i).attributes.is_new Then
                    чи_є_нові_оголошення = True
                    SystemSounds.Beep.Play()
                    значок.ShowBalloonTip(20000, "Freelancehunt", "Є нові оголошення", ToolTipIcon.Info)
                End If
            Next
        Else
            ' Any change in the messages counts as new, including items that were only removed.
            If 0 <> StringComparer.OrdinalIgnoreCase.Compare(hash, My.Settings.feed_hash) Then
                чи_є_нові_оголошення = True
                SystemSounds.Beep.Play()
                значок.ShowBalloonTip(20000, "Freelancehunt", "Є нові оголошення", ToolTipIcon.Info)
            End If
        End If
        ' Runs backwards so that RemoveAt does not shift the items still to be checked; it runs
        ' after hashing, so removed items still count in the hash.
        For i As Integer = f.data.Count - 1 To 0 Step -1
            If Not IsNothing(f.data(i).attributes.from) AndAlso f.data(i).attributes.from.login.ToLowerInvariant = "freelancehunt" Then
                f.data.RemoveAt(i)
            End If
        Next
        If Not String.IsNullOrEmpty(hash) Then
            ' The hash goes into the in-memory settings; this form writes it to disk in
            ' FormClosing through My.Settings.Save.
            My.Settings.feed_hash = hash
        End If
        Return f
    End Function

    ''' <summary>
    ''' Only the API call runs on the worker thread; parsing and all UI work happen in
    ''' RunWorkerCompleted.
    ''' </summary>
    Private Sub bw2_DoWork(sender As Object, e As DoWorkEventArgs) Handles bw2.DoWork
        e.Result = FreelancehuntAPI.МояСпеціалізація
    End Sub

    Private Sub FormSpecialization_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        ' F1 starts a fetch and F2 marks the feed read, both only without modifiers.
        If e.KeyCode = Keys.F1 AndAlso e.Modifiers = Keys.None Then
            e.Handled = True
            ПеревіритиЧиЄновіОголошенняПоСпеціалізації()
        ElseIf e.KeyCode = Keys.F2 AndAlso e.Modifiers = Keys.None Then
            e.Handled = True
            Button2_Click(Button2, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Clicking the balloon toggles the window in the same way as a double click on the tray icon.
    ''' </summary>
    Private Sub NotifyIcon1_BalloonTipClicked(sender As Object, e As EventArgs) Handles NotifyIcon1.BalloonTipClicked
        If Me.Visible And Me.WindowState = FormWindowState.Minimized Then
            ShowWindow(Me.Handle, 9) '9 - из свернутого состояния с разворотом
            Me.Activate()
        ElseIf Me.Visible Then
            Me.Hide()
        ElseIf Not Me.Visible Then
            With Me
                .Show()
                .BringToFront()
                .Activate()
            End With
        End If
    End Sub

End Class
