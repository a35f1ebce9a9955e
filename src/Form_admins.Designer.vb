<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_admins
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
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

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.login = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.new_pass = New System.Windows.Forms.TextBox()
        Me.Btn_save = New System.Windows.Forms.Button()
        Me.Btn_close = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Пользователь"
        '
        'login
        '
        Me.login.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.login.Location = New System.Drawing.Point(132, 12)
        Me.login.Name = "login"
        Me.login.Size = New System.Drawing.Size(140, 21)
        Me.login.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Новый пароль"
        '
        'new_pass
        '
        Me.new_pass.Location = New System.Drawing.Point(132, 45)
        Me.new_pass.Name = "new_pass"
        Me.new_pass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.new_pass.Size = New System.Drawing.Size(140, 20)
        Me.new_pass.TabIndex = 1
        '
        'Btn_save
        '
        Me.Btn_save.Location = New System.Drawing.Point(116, 80)
        Me.Btn_save.Name = "Btn_save"
        Me.Btn_save.Size = New System.Drawing.Size(75, 23)
        Me.Btn_save.TabIndex = 2
        Me.Btn_save.Text = "Сохранить"
        '
        'Btn_close
        '
        Me.Btn_close.Location = New System.Drawing.Point(197, 80)
        Me.Btn_close.Name = "Btn_close"
        Me.Btn_close.Size = New System.Drawing.Size(75, 23)
        Me.Btn_close.TabIndex = 3
        Me.Btn_close.Text = "Закрыть"
        '
        'Form_admins
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 115)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.login)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.new_pass)
        Me.Controls.Add(Me.Btn_save)
        Me.Controls.Add(Me.Btn_close)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_admins"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Управление пользователями"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents login As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents new_pass As System.Windows.Forms.TextBox
    Friend WithEvents Btn_save As System.Windows.Forms.Button
    Friend WithEvents Btn_close As System.Windows.Forms.Button

End Class
