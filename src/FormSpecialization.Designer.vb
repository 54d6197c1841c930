<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSpecialization
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then RemoveHandler Microsoft.Win32.SystemEvents.UserPreferenceChanged, AddressOf UserPreferenceChanged_Event_handler
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSpecialization))
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ПроПрограмуToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.КлючAPIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.AccessibleDescription = "Перелік завантажених оголошень по спеціалізації вказаній на Freelancehunt"
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader3})
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.Location = New System.Drawing.Point(4, 4)
        Me.ListView1.Margin = New System.Windows.Forms.Padding(4)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.ShowItemToolTips = True
        Me.ListView1.Size = New System.Drawing.Size(717, 717)
        Me.ListView1.TabIndex = 3
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Назва"
        Me.ColumnHeader1.Width = 483
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Замовник"
        Me.ColumnHeader3.Width = 120
        '
        'WebBrowser1
        '
        Me.WebBrowser1.AllowWebBrowserDrop = False
        Me.WebBrowser1.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser1.Location = New System.Drawing.Point(495, 70)
        Me.WebBrowser1.Margin = New System.Windows.Forms.Padding(4)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(27, 25)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScriptErrorsSuppressed = True
        Me.WebBrowser1.ScrollBarsEnabled = False
        Me.WebBrowser1.Size = New System.Drawing.Size(273, 137)
        Me.WebBrowser1.TabIndex = 4
        Me.WebBrowser1.Visible = False
        Me.WebBrowser1.WebBrowserShortcutsEnabled = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.rating, Me.rating_position, Me.positive_reviews, Me.negative_reviews, Me.completed_projects, Me.success_rate, Me.view_count, Me.ToolStripStatusLabel1, Me.plus_ends_at})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 764)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.StatusStrip1.ShowItemToolTips = True
        Me.StatusStrip1.Size = New System.Drawing.Size(725, 22)
        Me.StatusStrip1.TabIndex = 6
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'rating
        '
        Me.rating.AccessibleDescription = "Число яке вказує рейтинг на Freelancehunt"
        Me.rating.Image = CType(resources.GetObject("rating.Image"), System.Drawing.Image)
        Me.rating.Name = "rating"
        Me.rating.Size = New System.Drawing.Size(64, 24)
        Me.rating.Text = "rating"
        Me.rating.ToolTipText = "Рейтинг"
        Me.rating.Visible = False
        '
        'rating_position
        '
        Me.rating_position.AccessibleDescription = "Позиція в рейтингу"
        Me.rating_position.Image = CType(resources.GetObject("rating_position.Image"), System.Drawing.Image)
        Me.rating_position.Name = "rating_position"
        Me.rating_position.Size = New System.Drawing.Size(124, 24)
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
        Me.positive_reviews.Size = New System.Drawing.Size(136, 24)
        Me.positive_reviews.Text = "positive_reviews"
        Me.positive_reviews.ToolTipText = "Хороші відгуки"
        Me.positive_reviews.Visible = False
        '
        'negative_reviews
        '
        Me.negative_reviews.AccessibleDescription = "Кількість поганих відгуків"
        Me.negative_reviews.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.negative_reviews.Image = My.Resources.Resources.thumbs_down_light_skin_tone
        Me.negative_reviews.Name = "negative_reviews"
        Me.negative_reviews.Size = New System.Drawing.Size(141, 24)
        Me.negative_reviews.Text = "negative_reviews"
        Me.negative_reviews.ToolTipText = "Погані відгуки"
        Me.negative_reviews.Visible = False
        '
        'completed_projects
        '
        Me.completed_projects.AccessibleDescription = "Число звершених проектів"
        Me.completed_projects.Image = My.Resources.Resources.icon_check_16
        Me.completed_projects.Name = "completed_projects"
        Me.completed_projects.Size = New System.Drawing.Size(156, 24)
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
        Me.success_rate.Size = New System.Drawing.Size(109, 24)
        Me.success_rate.Text = "success_rate"
        Me.success_rate.ToolTipText = "Співвідношення успішно завершених проєктів до загальної кількості проєктів"
        Me.success_rate.Visible = False
        '
        'view_count
        '
        Me.view_count.AccessibleDescription = "Число переглядів"
        Me.view_count.Image = CType(resources.GetObject("view_count.Image"), System.Drawing.Image)
        Me.view_count.Name = "view_count"
        Me.view_count.Size = New System.Drawing.Size(98, 20)
        Me.view_count.Text = "view_count"
        Me.view_count.ToolTipText = "Число переглядів"
        Me.view_count.Visible = False
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(597, 20)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.Visible = False
        '
        'plus_ends_at
        '
        Me.plus_ends_at.AccessibleDescription = "Дата і час завершення дії Плюса"
        Me.plus_ends_at.Image = CType(resources.GetObject("plus_ends_at.Image"), System.Drawing.Image)
        Me.plus_ends_at.Name = "plus_ends_at"
        Me.plus_ends_at.Size = New System.Drawing.Size(108, 20)
        Me.plus_ends_at.Text = "plus_ends_at"
        Me.plus_ends_at.Visible = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ListView1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(725, 764)
        Me.TableLayoutPanel1.TabIndex = 7
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Button2, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Button1, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 728)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(719, 33)
        Me.TableLayoutPanel2.TabIndex = 4
        '
        'Button2
        '
        Me.Button2.AutoSize = True
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button2.Location = New System.Drawing.Point(362, 3)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(354, 27)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "F&2 — Позначити все як прочитане"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.AutoSize = True
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.Location = New System.Drawing.Point(3, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(353, 27)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "F&1 — Завантажити "
        Me.Button1.UseVisualStyleBackColor = True
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.ПроПрограмуToolStripMenuItem, Me.КлючAPIToolStripMenuItem, Me.ToolStripMenuItem4})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.ShowImageMargin = False
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(203, 100)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(202, 24)
        Me.ToolStripMenuItem3.Text = "Перевірити "
        '
        'ПроПрограмуToolStripMenuItem
        '
        Me.ПроПрограмуToolStripMenuItem.Name = "ПроПрограмуToolStripMenuItem"
        Me.ПроПрограмуToolStripMenuItem.Size = New System.Drawing.Size(202, 24)
        Me.ПроПрограмуToolStripMenuItem.Text = "Про програму"
        '
        'КлючAPIToolStripMenuItem
        '
        Me.КлючAPIToolStripMenuItem.Name = "КлючAPIToolStripMenuItem"
        Me.КлючAPIToolStripMenuItem.Size = New System.Drawing.Size(202, 24)
        Me.КлючAPIToolStripMenuItem.Text = "Ключ API"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(202, 24)
        Me.ToolStripMenuItem4.Text = "Завершити програму"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1200000
        '
        'FormSpecialization
        '
        Me.AccessibleDescription = "Вікно з переліком завантажених оголошень по спеціалізації вказаній на Freelanceh" &
    "unt"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(725, 786)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FormSpecialization"
        Me.Text = "Freelancehunt. Моя спеціалізація"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ListView1 As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents WebBrowser1 As WebBrowser
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents rating As ToolStripStatusLabel
    Friend WithEvents rating_position As ToolStripStatusLabel
    Friend WithEvents positive_reviews As ToolStripStatusLabel
    Friend WithEvents negative_reviews As ToolStripStatusLabel
    Friend WithEvents completed_projects As ToolStripStatusLabel
    Friend WithEvents success_rate As ToolStripStatusLabel
    Friend WithEvents view_count As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents plus_ends_at As ToolStripStatusLabel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents NotifyIcon1 As NotifyIcon
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripMenuItem
    Friend WithEvents Timer1 As Timer
    Friend WithEvents КлючAPIToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ПроПрограмуToolStripMenuItem As ToolStripMenuItem
End Class
