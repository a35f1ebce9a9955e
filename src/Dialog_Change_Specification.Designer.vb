<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog_Change_Specification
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dialog_Change_Specification))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.group = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tip = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.naimenovanie = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.SROK_zaderjka = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.SROK_dlitelnost = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.SROK_nachalo_BTN = New System.Windows.Forms.Button()
        Me.SROK_nachalo = New System.Windows.Forms.TextBox()
        Me.SROK_srok_BTN = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.SROK_srok = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PROP_avtor_izmen = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.PROP_izmenen = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.PROP_avtor = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.PROP_sozdan = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.PROP_kod = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.SROK_zaderjka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SROK_dlitelnost, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(275, 241)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 7
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 4
        Me.OK_Button.Text = "ОК"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 5
        Me.Cancel_Button.Text = "Отмена"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(435, 228)
        Me.TabControl1.TabIndex = 14
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.group)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.tip)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.naimenovanie)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(427, 202)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Описание"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'group
        '
        Me.group.FormattingEnabled = True
        Me.group.Location = New System.Drawing.Point(129, 117)
        Me.group.Name = "group"
        Me.group.Size = New System.Drawing.Size(286, 21)
        Me.group.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Артикул:"
        '
        'tip
        '
        Me.tip.Location = New System.Drawing.Point(129, 16)
        Me.tip.Name = "tip"
        Me.tip.Size = New System.Drawing.Size(286, 20)
        Me.tip.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Группа:"
        '
        'naimenovanie
        '
        Me.naimenovanie.Location = New System.Drawing.Point(129, 54)
        Me.naimenovanie.MaxLength = 255
        Me.naimenovanie.Multiline = True
        Me.naimenovanie.Name = "naimenovanie"
        Me.naimenovanie.Size = New System.Drawing.Size(286, 48)
        Me.naimenovanie.TabIndex = 1
        Me.naimenovanie.Tag = ""
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 57)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Название:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.SROK_zaderjka)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.SROK_dlitelnost)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.SROK_nachalo_BTN)
        Me.TabPage2.Controls.Add(Me.SROK_nachalo)
        Me.TabPage2.Controls.Add(Me.SROK_srok_BTN)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.SROK_srok)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(427, 202)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Сроки"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'SROK_zaderjka
        '
        Me.SROK_zaderjka.Location = New System.Drawing.Point(129, 128)
        Me.SROK_zaderjka.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.SROK_zaderjka.Name = "SROK_zaderjka"
        Me.SROK_zaderjka.Size = New System.Drawing.Size(87, 20)
        Me.SROK_zaderjka.TabIndex = 19
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(232, 130)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(31, 13)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "дней"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 130)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(61, 13)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "Задержка:"
        '
        'SROK_dlitelnost
        '
        Me.SROK_dlitelnost.Location = New System.Drawing.Point(129, 91)
        Me.SROK_dlitelnost.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.SROK_dlitelnost.Name = "SROK_dlitelnost"
        Me.SROK_dlitelnost.Size = New System.Drawing.Size(87, 20)
        Me.SROK_dlitelnost.TabIndex = 16
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(232, 93)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "дней"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 93)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(83, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Длительность:"
        '
        'SROK_nachalo_BTN
        '
        Me.SROK_nachalo_BTN.Image = CType(resources.GetObject("SROK_nachalo_BTN.Image"), System.Drawing.Image)
        Me.SROK_nachalo_BTN.Location = New System.Drawing.Point(235, 14)
        Me.SROK_nachalo_BTN.Name = "SROK_nachalo_BTN"
        Me.SROK_nachalo_BTN.Size = New System.Drawing.Size(25, 23)
        Me.SROK_nachalo_BTN.TabIndex = 12
        Me.SROK_nachalo_BTN.UseVisualStyleBackColor = True
        '
        'SROK_nachalo
        '
        Me.SROK_nachalo.Location = New System.Drawing.Point(129, 16)
        Me.SROK_nachalo.Name = "SROK_nachalo"
        Me.SROK_nachalo.ReadOnly = True
        Me.SROK_nachalo.Size = New System.Drawing.Size(87, 20)
        Me.SROK_nachalo.TabIndex = 11
        Me.SROK_nachalo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SROK_srok_BTN
        '
        Me.SROK_srok_BTN.Image = CType(resources.GetObject("SROK_srok_BTN.Image"), System.Drawing.Image)
        Me.SROK_srok_BTN.Location = New System.Drawing.Point(235, 51)
        Me.SROK_srok_BTN.Name = "SROK_srok_BTN"
        Me.SROK_srok_BTN.Size = New System.Drawing.Size(25, 23)
        Me.SROK_srok_BTN.TabIndex = 10
        Me.SROK_srok_BTN.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 13)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Срок:"
        '
        'SROK_srok
        '
        Me.SROK_srok.Location = New System.Drawing.Point(129, 53)
        Me.SROK_srok.Name = "SROK_srok"
        Me.SROK_srok.ReadOnly = True
        Me.SROK_srok.Size = New System.Drawing.Size(87, 20)
        Me.SROK_srok.TabIndex = 8
        Me.SROK_srok.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(74, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Дата начала:"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.PROP_avtor_izmen)
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Controls.Add(Me.PROP_izmenen)
        Me.TabPage3.Controls.Add(Me.Label15)
        Me.TabPage3.Controls.Add(Me.PROP_avtor)
        Me.TabPage3.Controls.Add(Me.Label16)
        Me.TabPage3.Controls.Add(Me.PROP_sozdan)
        Me.TabPage3.Controls.Add(Me.Label17)
        Me.TabPage3.Controls.Add(Me.PROP_kod)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(427, 202)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Свойства"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 167)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(99, 13)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "Автор изменения:"
        '
        'PROP_avtor_izmen
        '
        Me.PROP_avtor_izmen.Enabled = False
        Me.PROP_avtor_izmen.Location = New System.Drawing.Point(129, 164)
        Me.PROP_avtor_izmen.Name = "PROP_avtor_izmen"
        Me.PROP_avtor_izmen.Size = New System.Drawing.Size(286, 20)
        Me.PROP_avtor_izmen.TabIndex = 14
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 130)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 13)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "Изменен:"
        '
        'PROP_izmenen
        '
        Me.PROP_izmenen.Enabled = False
        Me.PROP_izmenen.Location = New System.Drawing.Point(129, 127)
        Me.PROP_izmenen.Name = "PROP_izmenen"
        Me.PROP_izmenen.Size = New System.Drawing.Size(286, 20)
        Me.PROP_izmenen.TabIndex = 12
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 93)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 13)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "Автор:"
        '
        'PROP_avtor
        '
        Me.PROP_avtor.Enabled = False
        Me.PROP_avtor.Location = New System.Drawing.Point(129, 90)
        Me.PROP_avtor.Name = "PROP_avtor"
        Me.PROP_avtor.Size = New System.Drawing.Size(286, 20)
        Me.PROP_avtor.TabIndex = 10
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 56)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(47, 13)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "Создан:"
        '
        'PROP_sozdan
        '
        Me.PROP_sozdan.Enabled = False
        Me.PROP_sozdan.Location = New System.Drawing.Point(129, 53)
        Me.PROP_sozdan.Name = "PROP_sozdan"
        Me.PROP_sozdan.Size = New System.Drawing.Size(286, 20)
        Me.PROP_sozdan.TabIndex = 8
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(8, 19)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(106, 13)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "Код спецификации:"
        '
        'PROP_kod
        '
        Me.PROP_kod.Enabled = False
        Me.PROP_kod.Location = New System.Drawing.Point(129, 16)
        Me.PROP_kod.Name = "PROP_kod"
        Me.PROP_kod.Size = New System.Drawing.Size(286, 20)
        Me.PROP_kod.TabIndex = 6
        '
        'Dialog_Change_Specification
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(435, 282)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog_Change_Specification"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Изменение спецификации"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.SROK_zaderjka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SROK_dlitelnost, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents group As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents tip As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents naimenovanie As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents SROK_zaderjka As NumericUpDown
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents SROK_dlitelnost As NumericUpDown
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents SROK_nachalo_BTN As Button
    Friend WithEvents SROK_nachalo As TextBox
    Friend WithEvents SROK_srok_BTN As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents SROK_srok As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents Label12 As Label
    Friend WithEvents PROP_avtor_izmen As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents PROP_izmenen As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents PROP_avtor As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents PROP_sozdan As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents PROP_kod As TextBox
End Class
