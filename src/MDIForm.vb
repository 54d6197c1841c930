Imports System.IO
Imports System.Media
Imports System.Runtime.Serialization.Json
Imports System.Text
Imports Microsoft.Win32

Public Class MDIForm

    Public Sub New()
        ' The font is set before InitializeComponent so that font-based autoscaling measures
        ' against the system icon title font rather than the default one.
        Me.Font = SystemFonts.IconTitleFont
        ' Tämä kutsu on Windows Form -suunnittelijan vaatima.
        InitializeComponent()
        ' Lisää kaikki InitializeComponent-kutsun jälkeiset alustukset.
        AddHandler SystemEvents.UserPreferenceChanged, AddressOf UserPreferenceChanged_Event_handler
        ' Mono takes a menu item's shortcut only when it is set on an item that has its place on the
        ' strip; InitializeComponent sets them before the strip's layout, so they are set again.
        For Each пункт As ToolStripMenuItem In {ПошукToolStripMenuItem, МояСпеціалізаціяToolStripMenuItem, ЛистуванняToolStripMenuItem}
            Dim клавіші As Keys = пункт.ShortcutKeys
            пункт.ShortcutKeys = Keys.None
            пункт.ShortcutKeys = клавіші
        Next
    End Sub

    ''' <summary>
    ''' SystemEvents is static and keeps this handler alive, which is why Dispose removes it. Only
    ''' Window category changes re-read the font.
    ''' </summary>
    Private Sub UserPreferenceChanged_Event_handler(ByVal sender As Object, ByVal e As UserPreferenceChangedEventArgs)
        If e.Category = UserPreferenceCategory.Window Then
            Me.Font = SystemFonts.IconTitleFont
        End If
    End Sub

    Private Sub MDIForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'державний стан вікна
        If My.Settings.WindowState = FormWindowState.Maximized Then
            ' A maximized start restores only the state, not the saved size or location.
            WindowState = FormWindowState.Maximized
        End If
        'розмір вікна
        If My.Settings.WindowState = FormWindowState.Normal Then
            ' If the saved rectangle is mostly off every working area, only the size is restored
            ' and the default location is kept.
            If IsOnScreen(My.Settings.WindowLocation, My.Settings.WindowSize) Then
                'якщо знаходиться в робочому просторі, тоді завантажую розмір і місцезнаходження вікна
                Size = My.Settings.WindowSize

                Location = My.Settings.WindowLocation
            Else
                'якщо не знаходиться в робочому просторі, тоді завантажую тільки розмір вікна(можливо помінялось робоче поле)
                Size = My.Settings.WindowSize
            End If
        End If
        'примусово задіюю WinAPI.InternetAttemptConnect
        WinAPI.InternetAttemptConnect(0)
        If My.Settings.fw Then
            ПошукToolStripMenuItem1.Checked = True
            Form1.Show()
        End If
        If My.Settings.sw Then
            МоюСпеціалізаціюToolStripMenuItem.Checked = True
            FormSpecialization.Show()
        End If
        If My.Settings.mw Then
            ЛистуванняToolStripMenuItem1.Checked = True
            Threads.Show()
        End If
        For n As Integer = 0 To МоваToolStripMenuItem.DropDownItems.Count - 1
            ' If no item's Tag equals APILang, no language item is checked.
            If МоваToolStripMenuItem.DropDownItems(n).Tag.ToString = My.Settings.APILang Then
                DirectCast(МоваToolStripMenuItem.DropDownItems(n), ToolStripMenuItem).CheckState = CheckState.Checked
            End If
        Next
        AddHandler FreelancehuntAPI.ПоказатиСповіщенняЧерезNotifyIcon, AddressOf ЗреагуватиНаСповіщенняЧерезNotifyIcon
        ЗавантажитиПрофіль()
    End Sub

    Private Sub ЗреагуватиНаСповіщенняЧерезNotifyIcon(timeout As Integer, tipTitle As String, tipText As String, tipIcon As ToolTipIcon)
        ' A request in a BackgroundWorker raises the notice on its thread; the balloon is a window,
        ' so it is shown from this form's thread.
        BeginInvoke(Sub() NotifyIcon1.ShowBalloonTip(timeout, tipTitle, tipText, tipIcon))
    End Sub

    ''' <summary>Завантажує профіль у рядок стану головного вікна</summary>
    Private Sub ЗавантажитиПрофіль()
        FormSpecialization.ЗавантажитиПрофіль(StatusStrip1)
    End Sub

    ''' <summary>
    ''' Reads the threads, raises Glb.ЄНовіПовідомлення for each unread one and tells the user.
    ''' </summary>
    Friend Sub ПеревіритиЧиЄНовіПовідомлення()
        Dim s As String = FreelancehuntAPI.ThreadsList
        If String.IsNullOrEmpty(s) Then Exit Sub
        Dim ser As New DataContractJsonSerializer(GetType(MyJSON.Threads.Threads))
        Dim t As MyJSON.Threads.Threads = ser.ReadObject(New MemoryStream(Encoding.UTF8.GetBytes(s)))
        If IsNothing(t.data) Then Exit Sub
        Dim чи_є_нові_повідомлення As Boolean
        For Each th As MyJSON.Threads.ThreadObjectClass In t.data
            If th.attributes.is_unread Then
                чи_є_нові_повідомлення = True
                Glb.ПовідомитиПроНовіПовідомлення(th.id)
            End If
        Next
        If чи_є_нові_повідомлення Then
            SystemSounds.Beep.Play()
            NotifyIcon1.ShowBalloonTip(20000, "Freelancehunt", "Є нові повідомлення", ToolTipIcon.Info)
        End If
    End Sub

    ''' <summary>
    ''' True: FormSpecialization runs its own check. False: the main window reads my/feed itself with
    ''' the same rule and tells the user through its own tray icon.
    ''' </summary>
    Friend Sub ПеревіритиЧиЄновіОголошенняПоСпеціалізації(вікно_спеціалізації As Boolean)
        If вікно_спеціалізації Then
            FormSpecialization.ПеревіритиЧиЄновіОголошенняПоСпеціалізації()
        Else
            Dim s As String = FreelancehuntAPI.МояСпеціалізація
            If Not String.IsNullOrEmpty(s) Then FormSpecialization.ПеревіритиFeed(s, NotifyIcon1)
        End If
    End Sub


    Private Sub MnuAPILangChange_Click(sender As Object, e As EventArgs) Handles en.Click, uk.Click
        My.Settings.APILang = DirectCast(sender, ToolStripMenuItem).Tag.ToString
    End Sub

    ''' <summary>
    ''' The Tag values match the setting names. CheckOnClick toggles Checked before Click fires, so
    ''' the new state is the one saved.
    ''' </summary>
    Private Sub WStart_Click(sender As Object, e As EventArgs) Handles ПошукToolStripMenuItem1.Click, МоюСпеціалізаціюToolStripMenuItem.Click, ЛистуванняToolStripMenuItem1.Click
        Select Case DirectCast(sender, ToolStripMenuItem).Tag.ToString
            Case "fw"
                My.Settings.fw = DirectCast(sender, ToolStripMenuItem).Checked
            Case "sw"
                My.Settings.sw = DirectCast(sender, ToolStripMenuItem).Checked
            Case "mw"
                My.Settings.mw = DirectCast(sender, ToolStripMenuItem).Checked
        End Select
    End Sub

    Private Sub КаскадToolStripMenuItem_Click(sender As System.Object, e As EventArgs) Handles КаскадToolStripMenuItem.Click
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub ГоризонтальноToolStripMenuItem_Click(sender As System.Object, e As EventArgs) Handles ГоризонтальноToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ВертикальноToolStripMenuItem_Click(sender As System.Object, e As EventArgs) Handles ВертикальноToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileVertical)
    End Sub

    ''' <summary>
    ''' Shows the child or brings it forward, then un-minimizes it in either case.
    ''' </summary>
    Private Sub ПоказатиВікно(f As Form)
        If f.Visible Then
            f.BringToFront()
        Else
            f.Show()
        End If
        If f.WindowState = FormWindowState.Minimized Then f.WindowState = FormWindowState.Normal
    End Sub
    Private Sub МояСпеціалізаціяToolStripMenuItem_Click(sender As System.Object, e As EventArgs) Handles МояСпеціалізаціяToolStripMenuItem.Click
        ПоказатиВікно(FormSpecialization)
    End Sub

    'Відкрити вікно Пошук
    Private Sub ПошукToolStripMenuItem_Click(sender As System.Object, e As EventArgs) Handles ПошукToolStripMenuItem.Click
        ПоказатиВікно(Form1)
    End Sub

    'Відкриває форму переговорів
    Private Sub ЛистуванняToolStripMenuItem_Click(sender As System.Object, e As EventArgs) Handles ЛистуванняToolStripMenuItem.Click
        ПоказатиВікно(Threads)
    End Sub

    Private Sub КлючAPIToolStripMenuItem_Click(sender As System.Object, e As EventArgs) Handles КлючAPIToolStripMenuItem.Click
        ' ShowDialog on an already visible form throws, which this check prevents.
        If Not ApiKeyRequestWindow.Visible Then ApiKeyRequestWindow.ShowDialog()
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As EventArgs) Handles Timer1.Tick
        ПеревіритиЧиЄНовіПовідомлення()
    End Sub

    Private Sub Timer2_Tick(sender As System.Object, e As EventArgs) Handles Timer2.Tick
        ' The default instance is made on first use; its field tells whether the window was opened.
        If Not IsNothing(My.Forms.m_FormSpecialization) Then
            ПеревіритиЧиЄновіОголошенняПоСпеціалізації(True)
        Else
            ПеревіритиЧиЄновіОголошенняПоСпеціалізації(False)
        End If
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        ' Application.Exit raises FormClosing, so the window layout is still saved.
        Application.Exit()
    End Sub

    Private Sub ПроПрограмуToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ПроПрограмуToolStripMenuItem.Click
        Dim f As New FormAbout
        f.ShowDialog()
    End Sub

    Private Sub КлавіатурніКомбінаціToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles КлавіатурніКомбінаціToolStripMenuItem.Click
        Dim f As New KeyForm
        f.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        ПеревіритиЧиЄНовіПовідомлення()
        ПеревіритиЧиЄновіОголошенняПоСпеціалізації(False)
    End Sub

    Private Sub НаписатиАвторуToolStripMenuItem_Click(sender As Object, e As EventArgs)
        System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo("mailto:author@mail.example"))
    End Sub

    Private Sub MDIForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'Зберігаю координати та тип відображення додатку(максимізація,мімімізація,нормальний)
        If WindowState <> FormWindowState.Minimized Then
            My.Settings.WindowSize = Size
            My.Settings.WindowLocation = Location
            My.Settings.WindowState = WindowState
        End If
        ' Disposing the icon removes it from the tray now; left to the finalizer, under Mono it is
        ' disposed after the connection to X is gone.
        NotifyIcon1.Dispose()
    End Sub

    ''' <summary>The other windows, FormSpecialization among them, close as on the tray's Завершити програму.</summary>
    Private Sub MDIForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Application.Exit()
    End Sub

    ''' <summary>
    ''' True when at least MinPercentOnScreen of the rectangle lies inside the screens' working
    ''' areas. For example, a 1000x600 window (600000) needs 120000 overlapping pixels at the
    ''' default 0.2.
    ''' </summary>
    Public Function IsOnScreen(RecLocation As Point, RecSize As Size, Optional MinPercentOnScreen As Double = 0.2) As Boolean
        Dim Area As Double = 0
        Dim RecArea As Rectangle = New Rectangle(RecLocation, RecSize)
        Dim ISect As Rectangle
        For Each DisplayScreen As Screen In Screen.AllScreens
            ISect = Rectangle.Intersect(RecArea, DisplayScreen.WorkingArea)
            ' Overlaps with several screens are summed. An empty intersection adds nothing.
            If Not (ISect.Width = 0) And Not (ISect.Height = 0) Then Area += (ISect.Width * ISect.Height)
        Next
        Return Area >= ((RecArea.Width * RecArea.Height) * MinPercentOnScreen)
    End Function
#Region "Обробка NotifyIcon"
    'Обробка подвійного кліку по іконці и меню в треї
    Private Sub NotifyIcon1_DoubleClick(sender As Object, e As EventArgs) Handles NotifyIcon1.DoubleClick
        ' A visible but minimized window is brought back and activated rather than sent to the
        ' tray.
        If Visible And WindowState = FormWindowState.Minimized Then
            ShowWindow(Handle, 9)
            Activate()
            Exit Sub
        End If

        ' Children are hidden before the main form, so the tray icon is the only way back. The
        ' taskbar button goes with the hidden window; changing ShowInTaskbar instead would, under
        ' Mono, recreate the windows and raise their Load again.
        If Visible Then
            Dim i As Integer
            For i = 0 To MdiChildren.Length - 1
                MdiChildren(i).Hide()
            Next i
            Hide()
            Exit Sub
        End If
        ' The main form comes back first (under Mono, children shown in a hidden parent stay
        ' hidden), then the children are shown and the main form activated.
        If Not Visible Then
            Dim i As Integer
            Show()
            For i = 0 To MdiChildren.Length - 1
                MdiChildren(i).Show()
            Next i
            BringToFront()
            Activate()
            Exit Sub
        End If
    End Sub
    Private Sub NotifyIcon1_Click(sender As Object, e As EventArgs) Handles NotifyIcon1.Click
        ПеревіритиЧиЄНовіПовідомлення()
        ПеревіритиЧиЄновіОголошенняПоСпеціалізації(False)
    End Sub
#End Region
End Class
