<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_analog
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Btn_make_copy_spec = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Tek_proizvoditel = New System.Windows.Forms.ComboBox()
        Me.Zam_proizvoditel = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Btn_vid_poiska = New System.Windows.Forms.Button()
        Me.Btn_find_dalee = New System.Windows.Forms.Button()
        Me.Btn_change = New System.Windows.Forms.Button()
        Me.Btn_change_all = New System.Windows.Forms.Button()
        Me.Btn_reset_filters = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Tek_tovar = New System.Windows.Forms.ComboBox()
        Me.Zam_serii = New System.Windows.Forms.ComboBox()
        Me.Tek_serii = New System.Windows.Forms.ComboBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Btn_clear_marking = New System.Windows.Forms.Button()
        Me.Btn_marking_tek_seria = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Ubrat_markirovk_pri_zakritii = New System.Windows.Forms.CheckBox()
        Me.Avtomatich_markirovka = New System.Windows.Forms.CheckBox()
        Me.Pokaz_all_element_dostupn_dlya_zameni = New System.Windows.Forms.CheckBox()
        Me.вариант_замены_срок_поставки = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.вариант_замены_наименование = New System.Windows.Forms.Label()
        Me.Zam_varianti = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Btn_make_copy_spec)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(636, 49)
        Me.Panel1.TabIndex = 1
        '
        'Btn_make_copy_spec
        '
        Me.Btn_make_copy_spec.Location = New System.Drawing.Point(439, 12)
        Me.Btn_make_copy_spec.Name = "Btn_make_copy_spec"
        Me.Btn_make_copy_spec.Size = New System.Drawing.Size(185, 23)
        Me.Btn_make_copy_spec.TabIndex = 0
        Me.Btn_make_copy_spec.Text = "Создать копию спецификации"
        Me.Btn_make_copy_spec.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 213)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(636, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(68, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Производитель"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Найти"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(228, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Серия"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Заменить"
        '
        'Tek_proizvoditel
        '
        Me.Tek_proizvoditel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Tek_proizvoditel.FormattingEnabled = True
        Me.Tek_proizvoditel.Location = New System.Drawing.Point(71, 27)
        Me.Tek_proizvoditel.Name = "Tek_proizvoditel"
        Me.Tek_proizvoditel.Size = New System.Drawing.Size(154, 21)
        Me.Tek_proizvoditel.TabIndex = 5
        '
        'Zam_proizvoditel
        '
        Me.Zam_proizvoditel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Zam_proizvoditel.FormattingEnabled = True
        Me.Zam_proizvoditel.Location = New System.Drawing.Point(71, 54)
        Me.Zam_proizvoditel.Name = "Zam_proizvoditel"
        Me.Zam_proizvoditel.Size = New System.Drawing.Size(154, 21)
        Me.Zam_proizvoditel.TabIndex = 6
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Btn_vid_poiska)
        Me.Panel2.Controls.Add(Me.Btn_find_dalee)
        Me.Panel2.Controls.Add(Me.Btn_change)
        Me.Panel2.Controls.Add(Me.Btn_change_all)
        Me.Panel2.Controls.Add(Me.Btn_reset_filters)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Tek_tovar)
        Me.Panel2.Controls.Add(Me.Zam_serii)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Tek_serii)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Tek_proizvoditel)
        Me.Panel2.Controls.Add(Me.Zam_proizvoditel)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 49)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(636, 164)
        Me.Panel2.TabIndex = 3
        '
        'Btn_vid_poiska
        '
        Me.Btn_vid_poiska.Location = New System.Drawing.Point(6, 125)
        Me.Btn_vid_poiska.Name = "Btn_vid_poiska"
        Me.Btn_vid_poiska.Size = New System.Drawing.Size(104, 23)
        Me.Btn_vid_poiska.TabIndex = 15
        Me.Btn_vid_poiska.Text = "Подробно"
        Me.Btn_vid_poiska.UseVisualStyleBackColor = True
        '
        'Btn_find_dalee
        '
        Me.Btn_find_dalee.Location = New System.Drawing.Point(312, 96)
        Me.Btn_find_dalee.Name = "Btn_find_dalee"
        Me.Btn_find_dalee.Size = New System.Drawing.Size(96, 23)
        Me.Btn_find_dalee.TabIndex = 14
        Me.Btn_find_dalee.Text = "Найти далее"
        Me.Btn_find_dalee.UseVisualStyleBackColor = True
        '
        'Btn_change
        '
        Me.Btn_change.Location = New System.Drawing.Point(231, 96)
        Me.Btn_change.Name = "Btn_change"
        Me.Btn_change.Size = New System.Drawing.Size(75, 23)
        Me.Btn_change.TabIndex = 13
        Me.Btn_change.Text = "Заменить"
        Me.Btn_change.UseVisualStyleBackColor = True
        '
        'Btn_change_all
        '
        Me.Btn_change_all.Location = New System.Drawing.Point(6, 96)
        Me.Btn_change_all.Name = "Btn_change_all"
        Me.Btn_change_all.Size = New System.Drawing.Size(104, 23)
        Me.Btn_change_all.TabIndex = 12
        Me.Btn_change_all.Text = "Заменить всё"
        Me.Btn_change_all.UseVisualStyleBackColor = True
        '
        'Btn_reset_filters
        '
        Me.Btn_reset_filters.Location = New System.Drawing.Point(551, 31)
        Me.Btn_reset_filters.Name = "Btn_reset_filters"
        Me.Btn_reset_filters.Size = New System.Drawing.Size(75, 37)
        Me.Btn_reset_filters.TabIndex = 11
        Me.Btn_reset_filters.Text = "Сбросить фильтры"
        Me.Btn_reset_filters.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(388, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Тип товара"
        '
        'Tek_tovar
        '
        Me.Tek_tovar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Tek_tovar.FormattingEnabled = True
        Me.Tek_tovar.Location = New System.Drawing.Point(391, 40)
        Me.Tek_tovar.Name = "Tek_tovar"
        Me.Tek_tovar.Size = New System.Drawing.Size(154, 21)
        Me.Tek_tovar.TabIndex = 10
        '
        'Zam_serii
        '
        Me.Zam_serii.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Zam_serii.FormattingEnabled = True
        Me.Zam_serii.Location = New System.Drawing.Point(231, 54)
        Me.Zam_serii.Name = "Zam_serii"
        Me.Zam_serii.Size = New System.Drawing.Size(154, 21)
        Me.Zam_serii.TabIndex = 8
        '
        'Tek_serii
        '
        Me.Tek_serii.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Tek_serii.FormattingEnabled = True
        Me.Tek_serii.Location = New System.Drawing.Point(231, 27)
        Me.Tek_serii.Name = "Tek_serii"
        Me.Tek_serii.Size = New System.Drawing.Size(154, 21)
        Me.Tek_serii.TabIndex = 7
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Btn_clear_marking)
        Me.Panel3.Controls.Add(Me.Btn_marking_tek_seria)
        Me.Panel3.Controls.Add(Me.GroupBox1)
        Me.Panel3.Controls.Add(Me.вариант_замены_срок_поставки)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.вариант_замены_наименование)
        Me.Panel3.Controls.Add(Me.Zam_varianti)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 213)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(636, 0)
        Me.Panel3.TabIndex = 4
        '
        'Btn_clear_marking
        '
        Me.Btn_clear_marking.Location = New System.Drawing.Point(312, 144)
        Me.Btn_clear_marking.Name = "Btn_clear_marking"
        Me.Btn_clear_marking.Size = New System.Drawing.Size(202, 23)
        Me.Btn_clear_marking.TabIndex = 15
        Me.Btn_clear_marking.Text = "Убрать маркировку"
        Me.Btn_clear_marking.UseVisualStyleBackColor = True
        '
        'Btn_marking_tek_seria
        '
        Me.Btn_marking_tek_seria.Location = New System.Drawing.Point(312, 114)
        Me.Btn_marking_tek_seria.Name = "Btn_marking_tek_seria"
        Me.Btn_marking_tek_seria.Size = New System.Drawing.Size(202, 23)
        Me.Btn_marking_tek_seria.TabIndex = 14
        Me.Btn_marking_tek_seria.Text = "Промаркировать текущую серию"
        Me.Btn_marking_tek_seria.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Ubrat_markirovk_pri_zakritii)
        Me.GroupBox1.Controls.Add(Me.Avtomatich_markirovka)
        Me.GroupBox1.Controls.Add(Me.Pokaz_all_element_dostupn_dlya_zameni)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 101)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(298, 98)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Опции"
        '
        'Ubrat_markirovk_pri_zakritii
        '
        Me.Ubrat_markirovk_pri_zakritii.AutoSize = True
        Me.Ubrat_markirovk_pri_zakritii.Location = New System.Drawing.Point(7, 67)
        Me.Ubrat_markirovk_pri_zakritii.Name = "Ubrat_markirovk_pri_zakritii"
        Me.Ubrat_markirovk_pri_zakritii.Size = New System.Drawing.Size(245, 17)
        Me.Ubrat_markirovk_pri_zakritii.TabIndex = 2
        Me.Ubrat_markirovk_pri_zakritii.Text = "Отключать маркировку при закрытии окна"
        Me.Ubrat_markirovk_pri_zakritii.UseVisualStyleBackColor = True
        '
        'Avtomatich_markirovka
        '
        Me.Avtomatich_markirovka.AutoSize = True
        Me.Avtomatich_markirovka.Location = New System.Drawing.Point(7, 43)
        Me.Avtomatich_markirovka.Name = "Avtomatich_markirovka"
        Me.Avtomatich_markirovka.Size = New System.Drawing.Size(226, 17)
        Me.Avtomatich_markirovka.TabIndex = 1
        Me.Avtomatich_markirovka.Text = "Включить автоматическую маркировку"
        Me.Avtomatich_markirovka.UseVisualStyleBackColor = True
        '
        'Pokaz_all_element_dostupn_dlya_zameni
        '
        Me.Pokaz_all_element_dostupn_dlya_zameni.AutoSize = True
        Me.Pokaz_all_element_dostupn_dlya_zameni.Location = New System.Drawing.Point(6, 19)
        Me.Pokaz_all_element_dostupn_dlya_zameni.Name = "Pokaz_all_element_dostupn_dlya_zameni"
        Me.Pokaz_all_element_dostupn_dlya_zameni.Size = New System.Drawing.Size(271, 17)
        Me.Pokaz_all_element_dostupn_dlya_zameni.TabIndex = 0
        Me.Pokaz_all_element_dostupn_dlya_zameni.Text = "Показать все элементы доступные для замены"
        Me.Pokaz_all_element_dostupn_dlya_zameni.UseVisualStyleBackColor = True
        '
        'вариант_замены_срок_поставки
        '
        Me.вариант_замены_срок_поставки.AutoSize = True
        Me.вариант_замены_срок_поставки.Location = New System.Drawing.Point(169, 73)
        Me.вариант_замены_срок_поставки.Name = "вариант_замены_срок_поставки"
        Me.вариант_замены_срок_поставки.Size = New System.Drawing.Size(0, 13)
        Me.вариант_замены_срок_поставки.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(81, 73)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(82, 13)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Срок поставки"
        '
        'вариант_замены_наименование
        '
        Me.вариант_замены_наименование.AutoSize = True
        Me.вариант_замены_наименование.Location = New System.Drawing.Point(169, 37)
        Me.вариант_замены_наименование.Name = "вариант_замены_наименование"
        Me.вариант_замены_наименование.Size = New System.Drawing.Size(0, 13)
        Me.вариант_замены_наименование.TabIndex = 8
        '
        'Zam_varianti
        '
        Me.Zam_varianti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Zam_varianti.FormattingEnabled = True
        Me.Zam_varianti.Location = New System.Drawing.Point(9, 34)
        Me.Zam_varianti.Name = "Zam_varianti"
        Me.Zam_varianti.Size = New System.Drawing.Size(154, 21)
        Me.Zam_varianti.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(269, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Варианты замены доступные для текущей позиции"
        '
        'Form_analog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(636, 235)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "Form_analog"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Поиск аналогов"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Tek_proizvoditel As System.Windows.Forms.ComboBox
    Friend WithEvents Zam_proizvoditel As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_make_copy_spec As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Zam_serii As System.Windows.Forms.ComboBox
    Friend WithEvents Tek_serii As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Tek_tovar As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_vid_poiska As System.Windows.Forms.Button
    Friend WithEvents Btn_find_dalee As System.Windows.Forms.Button
    Friend WithEvents Btn_change As System.Windows.Forms.Button
    Friend WithEvents Btn_change_all As System.Windows.Forms.Button
    Friend WithEvents Btn_reset_filters As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Btn_clear_marking As System.Windows.Forms.Button
    Friend WithEvents Btn_marking_tek_seria As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Ubrat_markirovk_pri_zakritii As System.Windows.Forms.CheckBox
    Friend WithEvents Avtomatich_markirovka As System.Windows.Forms.CheckBox
    Friend WithEvents Pokaz_all_element_dostupn_dlya_zameni As System.Windows.Forms.CheckBox
    Friend WithEvents вариант_замены_срок_поставки As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents вариант_замены_наименование As System.Windows.Forms.Label
    Friend WithEvents Zam_varianti As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
