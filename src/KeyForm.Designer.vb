<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KeyForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Ctrl + 1" & vbTab & "Пошук" & vbNewLine & _
            "Ctrl + 2" & vbTab & "Моя спеціалізація" & vbNewLine & _
            "Ctrl + 3" & vbTab & "Листування" & vbNewLine & vbNewLine & _
            "Моя спеціалізація:" & vbNewLine & _
            "F1" & vbTab & "Перевірити нові оголошення" & vbNewLine & _
            "F2" & vbTab & "Позначити всі прочитаними" & vbNewLine & _
            "Enter" & vbTab & "Відкрити опис оголошення" & vbNewLine & _
            "Ctrl + Enter" & vbTab & "Відкрити оголошення в браузері" & vbNewLine & _
            "C, Ctrl + Insert" & vbTab & "Копіювати посилання на оголошення" & vbNewLine & vbNewLine & _
            "Опис оголошення:" & vbNewLine & _
            "F1" & vbTab & "Відкрити сторінку оголошення" & vbNewLine & _
            "F2" & vbTab & "Відкрити сторінку замовника" & vbNewLine & vbNewLine & _
            "Листування:" & vbNewLine & _
            "Enter" & vbTab & "Показати повідомлення" & vbNewLine & _
            "Delete" & vbTab & "Видалити переписку" & vbNewLine & _
            "Ctrl + Enter" & vbTab & "Відправити повідомлення"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Location = New System.Drawing.Point(297, 306)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.TabIndex = 1
        Me.OK_Button.Text = "&Закрити"
        Me.OK_Button.UseVisualStyleBackColor = True
        '
        'KeyForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.OK_Button
        Me.ClientSize = New System.Drawing.Size(384, 341)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "KeyForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Клавіатурні комбінації"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OK_Button As System.Windows.Forms.Button
End Class
