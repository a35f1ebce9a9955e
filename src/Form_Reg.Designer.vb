<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Reg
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Box_Serrial = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pole1 = New System.Windows.Forms.TextBox()
        Me.pole2 = New System.Windows.Forms.TextBox()
        Me.pole3 = New System.Windows.Forms.TextBox()
        Me.Btn_Activate = New System.Windows.Forms.Button()
        Me.pole4 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Lab_activate = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Log_activation = New System.Windows.Forms.TextBox()
        Me.zapr = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Lab_serial = New System.Windows.Forms.Label()
        Me.Lab_dney = New System.Windows.Forms.Label()
        Me.Key_potdv = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Btn_get_key = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 183)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Серийный номер *"
        '
        'Box_Serrial
        '
        Me.Box_Serrial.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Box_Serrial.Location = New System.Drawing.Point(170, 180)
        Me.Box_Serrial.MaxLength = 9
        Me.Box_Serrial.Name = "Box_Serrial"
        Me.Box_Serrial.Size = New System.Drawing.Size(151, 20)
        Me.Box_Serrial.TabIndex = 5
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(28, 631)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(146, 23)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Сбросить регистрацию"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 118)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Организация"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "ФИО"
        '
        'pole1
        '
        Me.pole1.Location = New System.Drawing.Point(170, 63)
        Me.pole1.Name = "pole1"
        Me.pole1.Size = New System.Drawing.Size(151, 20)
        Me.pole1.TabIndex = 1
        '
        'pole2
        '
        Me.pole2.Location = New System.Drawing.Point(170, 89)
        Me.pole2.Name = "pole2"
        Me.pole2.Size = New System.Drawing.Size(151, 20)
        Me.pole2.TabIndex = 2
        '
        'pole3
        '
        Me.pole3.Location = New System.Drawing.Point(168, 115)
        Me.pole3.Name = "pole3"
        Me.pole3.Size = New System.Drawing.Size(151, 20)
        Me.pole3.TabIndex = 3
        '
        'Btn_Activate
        '
        Me.Btn_Activate.Enabled = False
        Me.Btn_Activate.Location = New System.Drawing.Point(96, 345)
        Me.Btn_Activate.Name = "Btn_Activate"
        Me.Btn_Activate.Size = New System.Drawing.Size(113, 23)
        Me.Btn_Activate.TabIndex = 6
        Me.Btn_Activate.Text = "Активировать"
        Me.Btn_Activate.UseVisualStyleBackColor = True
        '
        'pole4
        '
        Me.pole4.Location = New System.Drawing.Point(170, 141)
        Me.pole4.Name = "pole4"
        Me.pole4.Size = New System.Drawing.Size(151, 20)
        Me.pole4.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 66)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 13)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "E-mail: *"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(14, 144)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 13)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Телефон"
        '
        'Lab_activate
        '
        Me.Lab_activate.AutoSize = True
        Me.Lab_activate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Lab_activate.Location = New System.Drawing.Point(14, 9)
        Me.Lab_activate.Name = "Lab_activate"
        Me.Lab_activate.Size = New System.Drawing.Size(120, 13)
        Me.Lab_activate.TabIndex = 23
        Me.Lab_activate.Text = "Активация выполнена"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(231, 345)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(90, 23)
        Me.Button3.TabIndex = 7
        Me.Button3.Text = "Отмена"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Log_activation
        '
        Me.Log_activation.Location = New System.Drawing.Point(12, 450)
        Me.Log_activation.Multiline = True
        Me.Log_activation.Name = "Log_activation"
        Me.Log_activation.Size = New System.Drawing.Size(634, 175)
        Me.Log_activation.TabIndex = 40
        '
        'zapr
        '
        Me.zapr.Location = New System.Drawing.Point(12, 424)
        Me.zapr.Name = "zapr"
        Me.zapr.Size = New System.Drawing.Size(151, 20)
        Me.zapr.TabIndex = 41
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(40, 313)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(269, 13)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "Введите данные и нажмите кнопку ""Активировать"""
        '
        'Lab_serial
        '
        Me.Lab_serial.AutoSize = True
        Me.Lab_serial.Location = New System.Drawing.Point(14, 34)
        Me.Lab_serial.Name = "Lab_serial"
        Me.Lab_serial.Size = New System.Drawing.Size(158, 13)
        Me.Lab_serial.TabIndex = 43
        Me.Lab_serial.Text = "Серийный номер  XXXX-XXXX"
        '
        'Lab_dney
        '
        Me.Lab_dney.AutoSize = True
        Me.Lab_dney.Location = New System.Drawing.Point(200, 34)
        Me.Lab_dney.Name = "Lab_dney"
        Me.Lab_dney.Size = New System.Drawing.Size(112, 13)
        Me.Lab_dney.TabIndex = 44
        Me.Lab_dney.Text = "Осталость дней  999"
        '
        'Key_potdv
        '
        Me.Key_potdv.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Key_potdv.Location = New System.Drawing.Point(170, 255)
        Me.Key_potdv.MaxLength = 9
        Me.Key_potdv.Name = "Key_potdv"
        Me.Key_potdv.Size = New System.Drawing.Size(151, 20)
        Me.Key_potdv.TabIndex = 46
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 258)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 13)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "Код подтверждения*"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 273)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(111, 13)
        Me.Label6.TabIndex = 47
        Me.Label6.Text = "(отправлен на e-mail)"
        '
        'Btn_get_key
        '
        Me.Btn_get_key.Location = New System.Drawing.Point(96, 215)
        Me.Btn_get_key.Name = "Btn_get_key"
        Me.Btn_get_key.Size = New System.Drawing.Size(191, 23)
        Me.Btn_get_key.TabIndex = 48
        Me.Btn_get_key.Text = "Получить код подтверждения"
        Me.Btn_get_key.UseVisualStyleBackColor = True
        '
        'Form_Reg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(331, 377)
        Me.Controls.Add(Me.Btn_get_key)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Key_potdv)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Lab_dney)
        Me.Controls.Add(Me.Lab_serial)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.zapr)
        Me.Controls.Add(Me.Log_activation)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Lab_activate)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.pole4)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Btn_Activate)
        Me.Controls.Add(Me.pole3)
        Me.Controls.Add(Me.pole2)
        Me.Controls.Add(Me.pole1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Box_Serrial)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form_Reg"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Активация"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Box_Serrial As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pole1 As System.Windows.Forms.TextBox
    Friend WithEvents pole2 As System.Windows.Forms.TextBox
    Friend WithEvents pole3 As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Activate As System.Windows.Forms.Button
    Friend WithEvents pole4 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Lab_activate As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Log_activation As System.Windows.Forms.TextBox
    Friend WithEvents zapr As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Lab_serial As System.Windows.Forms.Label
    Friend WithEvents Lab_dney As System.Windows.Forms.Label
    Friend WithEvents Key_potdv As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Btn_get_key As System.Windows.Forms.Button
End Class
