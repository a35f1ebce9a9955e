<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_connect_BD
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

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.full_path_bd = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.login = New System.Windows.Forms.ComboBox()
        Me.pass = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Lab_status = New System.Windows.Forms.Label()
        Me.Btn_get_path = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Btn_log = New System.Windows.Forms.Button()
        Me.log = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'full_path_bd
        '
        Me.full_path_bd.Location = New System.Drawing.Point(144, 20)
        Me.full_path_bd.Name = "full_path_bd"
        Me.full_path_bd.Size = New System.Drawing.Size(306, 20)
        Me.full_path_bd.TabIndex = 16
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(24, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 13)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "Полный путь к БД"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Логин"
        '
        'login
        '
        Me.login.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.login.FormattingEnabled = True
        Me.login.Items.AddRange(New Object() {"Менеджер", "Инженер"})
        Me.login.Location = New System.Drawing.Point(144, 60)
        Me.login.Name = "login"
        Me.login.Size = New System.Drawing.Size(155, 21)
        Me.login.TabIndex = 18
        '
        'pass
        '
        Me.pass.Location = New System.Drawing.Point(144, 98)
        Me.pass.Name = "pass"
        Me.pass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.pass.Size = New System.Drawing.Size(155, 20)
        Me.pass.TabIndex = 19
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 101)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Пароль"
        '
        'Lab_status
        '
        Me.Lab_status.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lab_status.Location = New System.Drawing.Point(24, 141)
        Me.Lab_status.Name = "Lab_status"
        Me.Lab_status.Size = New System.Drawing.Size(258, 33)
        Me.Lab_status.TabIndex = 21
        Me.Lab_status.Text = "Не удается подключиться к базе данных. Не правильный логин или пароль."
        '
        'Btn_get_path
        '
        Me.Btn_get_path.Location = New System.Drawing.Point(467, 18)
        Me.Btn_get_path.Name = "Btn_get_path"
        Me.Btn_get_path.Size = New System.Drawing.Size(75, 23)
        Me.Btn_get_path.TabIndex = 22
        Me.Btn_get_path.Text = "Выбрать"
        Me.Btn_get_path.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(458, 137)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(84, 23)
        Me.Button3.TabIndex = 24
        Me.Button3.Text = "Подключить"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Btn_log
        '
        Me.Btn_log.Location = New System.Drawing.Point(458, 166)
        Me.Btn_log.Name = "Btn_log"
        Me.Btn_log.Size = New System.Drawing.Size(84, 23)
        Me.Btn_log.TabIndex = 25
        Me.Btn_log.Text = "Подробно"
        Me.Btn_log.UseVisualStyleBackColor = True
        Me.Btn_log.Visible = False
        '
        'log
        '
        Me.log.Location = New System.Drawing.Point(12, 214)
        Me.log.Multiline = True
        Me.log.Name = "log"
        Me.log.Size = New System.Drawing.Size(537, 380)
        Me.log.TabIndex = 27
        '
        'Form_connect_BD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(561, 198)
        Me.Controls.Add(Me.log)
        Me.Controls.Add(Me.Btn_log)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Btn_get_path)
        Me.Controls.Add(Me.Lab_status)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.pass)
        Me.Controls.Add(Me.login)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.full_path_bd)
        Me.Controls.Add(Me.Label13)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_connect_BD"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Подключение к базе данных"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents full_path_bd As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents login As System.Windows.Forms.ComboBox
    Friend WithEvents pass As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Lab_status As System.Windows.Forms.Label
    Friend WithEvents Btn_get_path As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Btn_log As System.Windows.Forms.Button
    Friend WithEvents log As System.Windows.Forms.TextBox
End Class
