<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                RemoveHandler Microsoft.Win32.SystemEvents.UserPreferenceChanged, AddressOf UserPreferenceChanged_Event_handler
            End If

            If disposing AndAlso (components IsNot Nothing) Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDIForm))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ПошукToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.МояСпеціалізаціяToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ЛистуванняToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ВікнаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.КаскадToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ГоризонтальноToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ВертикальноToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ДовідкаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ПроПрограмуToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.КлавіатурніКомбінаціToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStripДляNotifyIcon = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.rating = New System.Windows.Forms.ToolStripStatusLabel()
        Me.rating_position = New System.Windows.Forms.ToolStripStatusLabel()
        Me.positive_reviews = New System.Windows.Forms.ToolStripStatusLabel()
        Me.negative_reviews = New System.Windows.Forms.ToolStripStatusLabel()
        Me.completed_projects = New System.Windows.Forms.ToolStripStatusLabel()
        Me.success_rate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.view_count = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.plus_ends_at = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.НалаштуванняToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ПісляЗапускуВідображатиToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ПошукToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.МоюСпеціалізаціюToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ЛистуванняToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.КлючAPIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.МоваToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.en = New System.Windows.Forms.ToolStripMenuItem()
        Me.uk = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStripДляNotifyIcon.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ПошукToolStripMenuItem, Me.МояСпеціалізаціяToolStripMenuItem, Me.ЛистуванняToolStripMenuItem, Me.ВікнаToolStripMenuItem, Me.НалаштуванняToolStripMenuItem, Me.ДовідкаToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MenuStrip1.ShowItemToolTips = True
        Me.MenuStrip1.Size = New System.Drawing.Size(904, 24)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ПошукToolStripMenuItem
        '
        Me.ПошукToolStripMenuItem.AccessibleDescription = "Відкриває форму пошуку оголошень по заданим критеріям"
        Me.ПошукToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ПошукToolStripMenuItem.Name = "ПошукToolStripMenuItem"
        Me.ПошукToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.ПошукToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D1), System.Windows.Forms.Keys)
        Me.ПошукToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.ПошукToolStripMenuItem.Text = "&Пошук!"
        Me.ПошукToolStripMenuItem.ToolTipText = "Ctrl + 1"
        '
        'МояСпеціалізаціяToolStripMenuItem
        '
        Me.МояСпеціалізаціяToolStripMenuItem.AccessibleDescription = "Відкриває форму з переліком проектів по вказаній в профілі фрілансера спеціаліза" & _
    "ції"
        Me.МояСпеціалізаціяToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.МояСпеціалізаціяToolStripMenuItem.Name = "МояСпеціалізаціяToolStripMenuItem"
        Me.МояСпеціалізаціяToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D2), System.Windows.Forms.Keys)
        Me.МояСпеціалізаціяToolStripMenuItem.Size = New System.Drawing.Size(121, 20)
        Me.МояСпеціалізаціяToolStripMenuItem.Text = "Мо&я спеціалізація!"
        Me.МояСпеціалізаціяToolStripMenuItem.ToolTipText = "Ctrl +2"
        '
        'ЛистуванняToolStripMenuItem
        '
        Me.ЛистуванняToolStripMenuItem.AccessibleDescription = "Відкриває форму з переписками"
        Me.ЛистуванняToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ЛистуванняToolStripMenuItem.Name = "ЛистуванняToolStripMenuItem"
        Me.ЛистуванняToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D3), System.Windows.Forms.Keys)
        Me.ЛистуванняToolStripMenuItem.Size = New System.Drawing.Size(86, 20)
        Me.ЛистуванняToolStripMenuItem.Text = "&Листування!"
        Me.ЛистуванняToolStripMenuItem.ToolTipText = "Ctrl + 3"
        '
        'ВікнаToolStripMenuItem
        '
        Me.ВікнаToolStripMenuItem.AccessibleDescription = "Відкриває підменю з пунктами для впорядкування відкритих вікон"
        Me.ВікнаToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ВікнаToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.КаскадToolStripMenuItem, Me.ГоризонтальноToolStripMenuItem, Me.ВертикальноToolStripMenuItem})
        Me.ВікнаToolStripMenuItem.Name = "ВікнаToolStripMenuItem"
        Me.ВікнаToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ВікнаToolStripMenuItem.Text = "Вікна"
        '
        'КаскадToolStripMenuItem
        '
        Me.КаскадToolStripMenuItem.AccessibleDescription = "Розташувати відриті вікна каскадом"
        Me.КаскадToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.КаскадToolStripMenuItem.Name = "КаскадToolStripMenuItem"
        Me.КаскадToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.КаскадToolStripMenuItem.Text = "Каскад"
        '
        'ГоризонтальноToolStripMenuItem
        '
        Me.ГоризонтальноToolStripMenuItem.AccessibleDescription = "Розташувати відкриті вікна горизонтально"
        Me.ГоризонтальноToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ГоризонтальноToolStripMenuItem.Name = "ГоризонтальноToolStripMenuItem"
        Me.ГоризонтальноToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.ГоризонтальноToolStripMenuItem.Text = "Горизонтально"
        '
        'ВертикальноToolStripMenuItem
        '
        Me.ВертикальноToolStripMenuItem.AccessibleDescription = "Розташувати відкриті вікна вертикально"
        Me.ВертикальноToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ВертикальноToolStripMenuItem.Name = "ВертикальноToolStripMenuItem"
        Me.ВертикальноToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.ВертикальноToolStripMenuItem.Text = "Вертикально"
        '
        'ДовідкаToolStripMenuItem
        '
        Me.ДовідкаToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ДовідкаToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ДовідкаToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ПроПрограмуToolStripMenuItem, Me.КлавіатурніКомбінаціToolStripMenuItem})
        Me.ДовідкаToolStripMenuItem.Name = "ДовідкаToolStripMenuItem"
        Me.ДовідкаToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.ДовідкаToolStripMenuItem.Text = "Довідка"
        '
        'ПроПрограмуToolStripMenuItem
        '
        Me.ПроПрограмуToolStripMenuItem.AccessibleDescription = "Відкриває вікно з даними про програму"
        Me.ПроПрограмуToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ПроПрограмуToolStripMenuItem.Name = "ПроПрограмуToolStripMenuItem"
        Me.ПроПрограмуToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.ПроПрограмуToolStripMenuItem.Text = "Про програму"
        '
        'КлавіатурніКомбінаціToolStripMenuItem
        '
        Me.КлавіатурніКомбінаціToolStripMenuItem.Name = "КлавіатурніКомбінаціToolStripMenuItem"
        Me.КлавіатурніКомбінаціToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.КлавіатурніКомбінаціToolStripMenuItem.Text = "Клавіатурні комбінаці"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStripДляNotifyIcon
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStripДляNotifyIcon
        '
        Me.ContextMenuStripДляNotifyIcon.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.ContextMenuStripДляNotifyIcon.Name = "ContextMenuStrip1"
        Me.ContextMenuStripДляNotifyIcon.ShowImageMargin = False
        Me.ContextMenuStripДляNotifyIcon.Size = New System.Drawing.Size(169, 48)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(168, 22)
        Me.ToolStripMenuItem1.Text = "Перевірити "
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(168, 22)
        Me.ToolStripMenuItem2.Text = "Завершити програму"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.rating, Me.rating_position, Me.positive_reviews, Me.negative_reviews, Me.completed_projects, Me.success_rate, Me.view_count, Me.ToolStripStatusLabel1, Me.plus_ends_at})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 561)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.ShowItemToolTips = True
        Me.StatusStrip1.Size = New System.Drawing.Size(904, 22)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'rating
        '
        Me.rating.AccessibleDescription = "Число яке вказує рейтинг на Freelancehunt"
        Me.rating.Image = CType(resources.GetObject("rating.Image"), System.Drawing.Image)
        Me.rating.Name = "rating"
        Me.rating.Size = New System.Drawing.Size(54, 20)
        Me.rating.Text = "rating"
        Me.rating.ToolTipText = "Рейтинг"
        Me.rating.Visible = False
        '
        'rating_position
        '
        Me.rating_position.AccessibleDescription = "Позиція в рейтингу"
        Me.rating_position.Image = CType(resources.GetObject("rating_position.Image"), System.Drawing.Image)
        Me.rating_position.Name = "rating_position"
        Me.rating_position.Size = New System.Drawing.Size(102, 20)
        Me.rating_position.Text = "rating_position"
        Me.rating_position.ToolTipText = "Місце в рейтингу"
        Me.rating_position.Visible = False
        '
        'positive_reviews
        '
        Me.positive_reviews.AccessibleDescription = "Кількість хороших відгуків"
        Me.positive_reviews.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.positive_reviews.Image = CType(resources.GetObject("positive_reviews.Image"), System.Drawing.Image)
        Me.positive_reviews.Name = "positive_reviews"
        Me.positive_reviews.Size = New System.Drawing.Size(112, 20)
        Me.positive_reviews.Text = "positive_reviews"
        Me.positive_reviews.ToolTipText = "Хороші відгуки"
        Me.positive_reviews.Visible = False
        '
        'negative_reviews
        '
        Me.negative_reviews.AccessibleDescription = "Кількість поганих відгуків"
        Me.negative_reviews.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.negative_reviews.Image = Global.Freelancehunt.My.Resources.Resources.thumbs_down_light_skin_tone
        Me.negative_reviews.Name = "negative_reviews"
        Me.negative_reviews.Size = New System.Drawing.Size(116, 20)
        Me.negative_reviews.Text = "negative_reviews"
        Me.negative_reviews.ToolTipText = "Погані відгуки"
        Me.negative_reviews.Visible = False
        '
        'completed_projects
        '
        Me.completed_projects.AccessibleDescription = "Число звершених проектів"
        Me.completed_projects.Image = Global.Freelancehunt.My.Resources.Resources.icon_check_16
        Me.completed_projects.Name = "completed_projects"
        Me.completed_projects.Size = New System.Drawing.Size(127, 20)
        Me.completed_projects.Text = "completed_projects"
        Me.completed_projects.ToolTipText = "Проектів завершено"
        Me.completed_projects.Visible = False
        '
        'success_rate
        '
        Me.success_rate.AccessibleDescription = "Відсоток успішних проектів"
        Me.success_rate.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.success_rate.Image = CType(resources.GetObject("success_rate.Image"), System.Drawing.Image)
        Me.success_rate.Name = "success_rate"
        Me.success_rate.Size = New System.Drawing.Size(92, 20)
        Me.success_rate.Text = "success_rate"
        Me.success_rate.ToolTipText = "Співвідношення успішно завершених проєктів до загальної кількості проєктів"
        Me.success_rate.Visible = False
        '
        'view_count
        '
        Me.view_count.AccessibleDescription = "Число переглядів"
        Me.view_count.Image = CType(resources.GetObject("view_count.Image"), System.Drawing.Image)
        Me.view_count.Name = "view_count"
        Me.view_count.Size = New System.Drawing.Size(83, 17)
        Me.view_count.Text = "view_count"
        Me.view_count.ToolTipText = "Число переглядів"
        Me.view_count.Visible = False
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(799, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.Visible = False
        '
        'plus_ends_at
        '
        Me.plus_ends_at.AccessibleDescription = "Дата і час завершення дії Плюса"
        Me.plus_ends_at.Image = CType(resources.GetObject("plus_ends_at.Image"), System.Drawing.Image)
        Me.plus_ends_at.Name = "plus_ends_at"
        Me.plus_ends_at.Size = New System.Drawing.Size(90, 17)
        Me.plus_ends_at.Text = "plus_ends_at"
        Me.plus_ends_at.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 900000
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 1200000
        '
        'НалаштуванняToolStripMenuItem
        '
        Me.НалаштуванняToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.НалаштуванняToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.НалаштуванняToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ПісляЗапускуВідображатиToolStripMenuItem, Me.КлючAPIToolStripMenuItem, Me.МоваToolStripMenuItem})
        Me.НалаштуванняToolStripMenuItem.Name = "НалаштуванняToolStripMenuItem"
        Me.НалаштуванняToolStripMenuItem.Size = New System.Drawing.Size(101, 20)
        Me.НалаштуванняToolStripMenuItem.Text = "&Налаштування"
        '
        'ПісляЗапускуВідображатиToolStripMenuItem
        '
        Me.ПісляЗапускуВідображатиToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ПісляЗапускуВідображатиToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ПошукToolStripMenuItem1, Me.МоюСпеціалізаціюToolStripMenuItem, Me.ЛистуванняToolStripMenuItem1})
        Me.ПісляЗапускуВідображатиToolStripMenuItem.Name = "ПісляЗапускуВідображатиToolStripMenuItem"
        Me.ПісляЗапускуВідображатиToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.ПісляЗапускуВідображатиToolStripMenuItem.Text = "Після запуску відображати"
        '
        'ПошукToolStripMenuItem1
        '
        Me.ПошукToolStripMenuItem1.CheckOnClick = True
        Me.ПошукToolStripMenuItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ПошукToolStripMenuItem1.Name = "ПошукToolStripMenuItem1"
        Me.ПошукToolStripMenuItem1.Size = New System.Drawing.Size(181, 22)
        Me.ПошукToolStripMenuItem1.Tag = "fw"
        Me.ПошукToolStripMenuItem1.Text = "Пошук"
        '
        'МоюСпеціалізаціюToolStripMenuItem
        '
        Me.МоюСпеціалізаціюToolStripMenuItem.CheckOnClick = True
        Me.МоюСпеціалізаціюToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.МоюСпеціалізаціюToolStripMenuItem.Name = "МоюСпеціалізаціюToolStripMenuItem"
        Me.МоюСпеціалізаціюToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.МоюСпеціалізаціюToolStripMenuItem.Tag = "sw"
        Me.МоюСпеціалізаціюToolStripMenuItem.Text = "Мою спеціалізацію"
        '
        'ЛистуванняToolStripMenuItem1
        '
        Me.ЛистуванняToolStripMenuItem1.CheckOnClick = True
        Me.ЛистуванняToolStripMenuItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ЛистуванняToolStripMenuItem1.Name = "ЛистуванняToolStripMenuItem1"
        Me.ЛистуванняToolStripMenuItem1.Size = New System.Drawing.Size(181, 22)
        Me.ЛистуванняToolStripMenuItem1.Tag = "mw"
        Me.ЛистуванняToolStripMenuItem1.Text = "Листування"
        '
        'КлючAPIToolStripMenuItem
        '
        Me.КлючAPIToolStripMenuItem.AccessibleDescription = "Відкриває вікно з запитом ключа API"
        Me.КлючAPIToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.КлючAPIToolStripMenuItem.Name = "КлючAPIToolStripMenuItem"
        Me.КлючAPIToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.КлючAPIToolStripMenuItem.Text = "Ключ API"
        '
        'МоваToolStripMenuItem
        '
        Me.МоваToolStripMenuItem.AccessibleDescription = "Відкриває підменю з вибором мови для API"
        Me.МоваToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.МоваToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.en, Me.uk})
        Me.МоваToolStripMenuItem.Name = "МоваToolStripMenuItem"
        Me.МоваToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.МоваToolStripMenuItem.Text = "Мова API"
        '
        'en
        '
        Me.en.AccessibleDescription = "Англійська мова для API"
        Me.en.CheckOnClick = True
        Me.en.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.en.Name = "en"
        Me.en.Size = New System.Drawing.Size(152, 22)
        Me.en.Tag = "en"
        Me.en.Text = "English"
        '
        'uk
        '
        Me.uk.AccessibleDescription = "Українська мова для API"
        Me.uk.CheckOnClick = True
        Me.uk.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.uk.Name = "uk"
        Me.uk.Size = New System.Drawing.Size(152, 22)
        Me.uk.Tag = "uk"
        Me.uk.Text = "Українська"
        '
        'MDIForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(904, 583)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MDIForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Freelancehunt"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStripДляNotifyIcon.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ПошукToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents МояСпеціалізаціяToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ЛистуванняToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ВікнаToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents КаскадToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ГоризонтальноToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ВертикальноToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents rating As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents rating_position As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents positive_reviews As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents negative_reviews As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents completed_projects As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents success_rate As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents plus_ends_at As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents view_count As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents ДовідкаToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ПроПрограмуToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStripДляNotifyIcon As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents КлавіатурніКомбінаціToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents НалаштуванняToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ПісляЗапускуВідображатиToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ПошукToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents МоюСпеціалізаціюToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ЛистуванняToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents КлючAPIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents МоваToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents en As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents uk As System.Windows.Forms.ToolStripMenuItem
End Class
