<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormZakaz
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
        Me.ZS_status_to = New System.Windows.Forms.ComboBox()
        Me.ZS_status_from = New System.Windows.Forms.ComboBox()
        Me.ZS_izmenit_status_poziciy = New System.Windows.Forms.CheckBox()
        Me.ZS_po_statusu = New System.Windows.Forms.RadioButton()
        Me.ZS_dlya_vseh = New System.Windows.Forms.RadioButton()
        Me.Btn_settings = New System.Windows.Forms.Button()
        Me.Btn_create = New System.Windows.Forms.Button()
        Me.Btn_cancel = New System.Windows.Forms.Button()
        Me.ZS_Grup_suppliers = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ZS_status_to
        '
        Me.ZS_status_to.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ZS_status_to.Enabled = False
        Me.ZS_status_to.FormattingEnabled = True
        Me.ZS_status_to.Location = New System.Drawing.Point(399, 49)
        Me.ZS_status_to.Name = "ZS_status_to"
        Me.ZS_status_to.Size = New System.Drawing.Size(121, 21)
        Me.ZS_status_to.TabIndex = 9
        '
        'ZS_status_from
        '
        Me.ZS_status_from.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ZS_status_from.Enabled = False
        Me.ZS_status_from.FormattingEnabled = True
        Me.ZS_status_from.Location = New System.Drawing.Point(399, 22)
        Me.ZS_status_from.Name = "ZS_status_from"
        Me.ZS_status_from.Size = New System.Drawing.Size(121, 21)
        Me.ZS_status_from.TabIndex = 8
        '
        'ZS_izmenit_status_poziciy
        '
        Me.ZS_izmenit_status_poziciy.AutoSize = True
        Me.ZS_izmenit_status_poziciy.Location = New System.Drawing.Point(26, 53)
        Me.ZS_izmenit_status_poziciy.Name = "ZS_izmenit_status_poziciy"
        Me.ZS_izmenit_status_poziciy.Size = New System.Drawing.Size(368, 17)
        Me.ZS_izmenit_status_poziciy.TabIndex = 7
        Me.ZS_izmenit_status_poziciy.Text = "Изменить статус позиций добавленных в заказную спецификацию"
        Me.ZS_izmenit_status_poziciy.UseVisualStyleBackColor = True
        '
        'ZS_po_statusu
        '
        Me.ZS_po_statusu.AutoSize = True
        Me.ZS_po_statusu.Location = New System.Drawing.Point(9, 26)
        Me.ZS_po_statusu.Name = "ZS_po_statusu"
        Me.ZS_po_statusu.Size = New System.Drawing.Size(284, 17)
        Me.ZS_po_statusu.TabIndex = 6
        Me.ZS_po_statusu.Text = "Формировать заказную спецификацию по статусу"
        Me.ZS_po_statusu.UseVisualStyleBackColor = True
        '
        'ZS_dlya_vseh
        '
        Me.ZS_dlya_vseh.AutoSize = True
        Me.ZS_dlya_vseh.Checked = True
        Me.ZS_dlya_vseh.Location = New System.Drawing.Point(9, 3)
        Me.ZS_dlya_vseh.Name = "ZS_dlya_vseh"
        Me.ZS_dlya_vseh.Size = New System.Drawing.Size(320, 17)
        Me.ZS_dlya_vseh.TabIndex = 5
        Me.ZS_dlya_vseh.TabStop = True
        Me.ZS_dlya_vseh.Text = "Формировать заказную спецификацию для всех позиций"
        Me.ZS_dlya_vseh.UseVisualStyleBackColor = True
        '
        'Btn_settings
        '
        Me.Btn_settings.Location = New System.Drawing.Point(25, 174)
        Me.Btn_settings.Name = "Btn_settings"
        Me.Btn_settings.Size = New System.Drawing.Size(75, 23)
        Me.Btn_settings.TabIndex = 10
        Me.Btn_settings.Text = "Настройки"
        Me.Btn_settings.UseVisualStyleBackColor = True
        '
        'Btn_create
        '
        Me.Btn_create.Location = New System.Drawing.Point(356, 174)
        Me.Btn_create.Name = "Btn_create"
        Me.Btn_create.Size = New System.Drawing.Size(75, 23)
        Me.Btn_create.TabIndex = 11
        Me.Btn_create.Text = "Создать"
        Me.Btn_create.UseVisualStyleBackColor = True
        '
        'Btn_cancel
        '
        Me.Btn_cancel.Location = New System.Drawing.Point(461, 174)
        Me.Btn_cancel.Name = "Btn_cancel"
        Me.Btn_cancel.Size = New System.Drawing.Size(75, 23)
        Me.Btn_cancel.TabIndex = 12
        Me.Btn_cancel.Text = "Отмена"
        Me.Btn_cancel.UseVisualStyleBackColor = True
        '
        'ZS_Grup_suppliers
        '
        Me.ZS_Grup_suppliers.AutoSize = True
        Me.ZS_Grup_suppliers.Location = New System.Drawing.Point(12, 122)
        Me.ZS_Grup_suppliers.Name = "ZS_Grup_suppliers"
        Me.ZS_Grup_suppliers.Size = New System.Drawing.Size(199, 17)
        Me.ZS_Grup_suppliers.TabIndex = 36
        Me.ZS_Grup_suppliers.Text = "Группировать по производителям"
        Me.ZS_Grup_suppliers.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ZS_dlya_vseh)
        Me.Panel1.Controls.Add(Me.ZS_po_statusu)
        Me.Panel1.Controls.Add(Me.ZS_izmenit_status_poziciy)
        Me.Panel1.Controls.Add(Me.ZS_status_from)
        Me.Panel1.Controls.Add(Me.ZS_status_to)
        Me.Panel1.Location = New System.Drawing.Point(3, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(533, 88)
        Me.Panel1.TabIndex = 37
        '
        'FormZakaz
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(541, 209)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ZS_Grup_suppliers)
        Me.Controls.Add(Me.Btn_cancel)
        Me.Controls.Add(Me.Btn_create)
        Me.Controls.Add(Me.Btn_settings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FormZakaz"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Отчёт: Заказная спецификация"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ZS_status_to As System.Windows.Forms.ComboBox
    Friend WithEvents ZS_status_from As System.Windows.Forms.ComboBox
    Friend WithEvents ZS_izmenit_status_poziciy As System.Windows.Forms.CheckBox
    Friend WithEvents ZS_po_statusu As System.Windows.Forms.RadioButton
    Friend WithEvents ZS_dlya_vseh As System.Windows.Forms.RadioButton
    Friend WithEvents Btn_settings As System.Windows.Forms.Button
    Friend WithEvents Btn_create As System.Windows.Forms.Button
    Friend WithEvents Btn_cancel As System.Windows.Forms.Button
    Friend WithEvents ZS_Grup_suppliers As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
