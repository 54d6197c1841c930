<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ApiKeyRequestWindow
  Inherits System.Windows.Forms.Form

  'Form переопределяет dispose для очистки списка компонентов.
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

  'Является обязательной для конструктора форм Windows Forms
  Private components As System.ComponentModel.IContainer

  'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
  'Для ее изменения используйте конструктор форм Windows Form.  
  'Не изменяйте ее в редакторе исходного кода.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.OK_Button = New System.Windows.Forms.Button()
    Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.TextBox1 = New System.Windows.Forms.TextBox()
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.Panel1.SuspendLayout()
    Me.SuspendLayout()
    '
    'OK_Button
    '
    Me.OK_Button.AccessibleDescription = "Кнопка для збереження ключа API Freelancehunt"
    Me.OK_Button.Location = New System.Drawing.Point(335, 86)
    Me.OK_Button.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
    Me.OK_Button.Name = "OK_Button"
    Me.OK_Button.Size = New System.Drawing.Size(89, 28)
    Me.OK_Button.TabIndex = 1
    Me.OK_Button.Text = "Зберегти"
    '
    'LinkLabel1
    '
    Me.LinkLabel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.LinkLabel1.AutoSize = True
    Me.LinkLabel1.LinkColor = System.Drawing.SystemColors.HotTrack
    Me.LinkLabel1.Location = New System.Drawing.Point(141, 10)
    Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.LinkLabel1.Name = "LinkLabel1"
    Me.LinkLabel1.Size = New System.Drawing.Size(213, 17)
    Me.LinkLabel1.TabIndex = 2
    Me.LinkLabel1.TabStop = True
    Me.LinkLabel1.Text = "https://freelancehunt.com/my/api"
    Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.LinkLabel1.UseMnemonic = False
    '
    'Label1
    '
    Me.Label1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(20, 10)
    Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(115, 17)
    Me.Label1.TabIndex = 3
    Me.Label1.Text = "Отримати ключ:"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'TextBox1
    '
    Me.TextBox1.AccessibleDescription = "Поле для вводу ключа API Freelancehunt"
    Me.TextBox1.Location = New System.Drawing.Point(16, 54)
    Me.TextBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
    Me.TextBox1.Name = "TextBox1"
    Me.TextBox1.Size = New System.Drawing.Size(407, 22)
    Me.TextBox1.TabIndex = 4
    Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Panel1
    '
    Me.Panel1.BackColor = System.Drawing.SystemColors.Window
    Me.Panel1.Controls.Add(Me.Label1)
    Me.Panel1.Controls.Add(Me.LinkLabel1)
    Me.Panel1.Location = New System.Drawing.Point(-4, -4)
    Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(451, 50)
    Me.Panel1.TabIndex = 5
    '
    'ApiKeyRequestWindow
    '
    Me.AcceptButton = Me.OK_Button
    Me.AccessibleDescription = "Вікно запиту ключа API Freelancehunt"
    Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(441, 128)
    Me.Controls.Add(Me.Panel1)
    Me.Controls.Add(Me.TextBox1)
    Me.Controls.Add(Me.OK_Button)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.KeyPreview = True
    Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "ApiKeyRequestWindow"
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Ключ для API Freelancehunt"
    Me.Panel1.ResumeLayout(False)
    Me.Panel1.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

  Friend WithEvents OK_Button As System.Windows.Forms.Button
  Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
  Friend WithEvents Panel1 As Windows.Forms.Panel
End Class
