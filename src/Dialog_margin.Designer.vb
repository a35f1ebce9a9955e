<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog_margin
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
        Me.skidka = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ust_marja = New System.Windows.Forms.NumericUpDown()
        Me.ust_stoimost = New System.Windows.Forms.NumericUpDown()
        Me.ust_nacenku = New System.Windows.Forms.NumericUpDown()
        Me.Btn_odinak_nacenk = New System.Windows.Forms.Button()
        Me.Btn_prim = New System.Windows.Forms.Button()
        Me.Btn_ok = New System.Windows.Forms.Button()
        Me.Btn_cancel = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Prop_izmen_stoimost = New System.Windows.Forms.CheckBox()
        Me.min_nacenka = New System.Windows.Forms.Label()
        Me.nacenka_rek = New System.Windows.Forms.Label()
        Me.tek_nacenka = New System.Windows.Forms.Label()
        Me.min_tek_nacenka = New System.Windows.Forms.Label()
        Me.max_tek_nacenka = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Tarif_stoimost = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Tarif_skidka_sred = New System.Windows.Forms.Label()
        Me.Tarif_skidka_min = New System.Windows.Forms.Label()
        Me.Tarif_skidka_max = New System.Windows.Forms.Label()
        Me.Skidka_ot_tarifa_max = New System.Windows.Forms.Label()
        Me.Tek_skidka_ot_tarifa_sred = New System.Windows.Forms.Label()
        Me.Tek_skidka_ot_tarifa_min = New System.Windows.Forms.Label()
        Me.Tek_skidka_ot_tarifa_max = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.skidka_ot_tarifa = New System.Windows.Forms.NumericUpDown()
        Me.Stoimost_po_tarifu = New System.Windows.Forms.CheckBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Prop_izmen_stoimost_ылшвлф = New System.Windows.Forms.CheckBox()
        Me.max_skidka = New System.Windows.Forms.Label()
        Me.sebestoimost = New System.Windows.Forms.Label()
        Me.marja_rek = New System.Windows.Forms.Label()
        Me.stoimost_rek = New System.Windows.Forms.Label()
        Me.min_marja = New System.Windows.Forms.Label()
        Me.min_stoimost = New System.Windows.Forms.Label()
        Me.tek_marja = New System.Windows.Forms.Label()
        Me.tek_stoimost = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.skidka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ust_marja, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ust_stoimost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ust_nacenku, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.skidka_ot_tarifa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'skidka
        '
        Me.skidka.DecimalPlaces = 2
        Me.skidka.Location = New System.Drawing.Point(152, 65)
        Me.skidka.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.skidka.Minimum = New Decimal(New Integer() {1241513984, 370409800, 542101, -2147483648})
        Me.skidka.Name = "skidka"
        Me.skidka.Size = New System.Drawing.Size(100, 20)
        Me.skidka.TabIndex = 21
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(278, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Максимальная"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label9.Location = New System.Drawing.Point(13, 67)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Скидка, %"
        '
        'ust_marja
        '
        Me.ust_marja.DecimalPlaces = 2
        Me.ust_marja.Location = New System.Drawing.Point(138, 332)
        Me.ust_marja.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.ust_marja.Minimum = New Decimal(New Integer() {1241513984, 370409800, 542101, -2147483648})
        Me.ust_marja.Name = "ust_marja"
        Me.ust_marja.Size = New System.Drawing.Size(129, 20)
        Me.ust_marja.TabIndex = 27
        Me.ust_marja.ThousandsSeparator = True
        '
        'ust_stoimost
        '
        Me.ust_stoimost.DecimalPlaces = 2
        Me.ust_stoimost.Location = New System.Drawing.Point(138, 299)
        Me.ust_stoimost.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.ust_stoimost.Minimum = New Decimal(New Integer() {1241513984, 370409800, 542101, -2147483648})
        Me.ust_stoimost.Name = "ust_stoimost"
        Me.ust_stoimost.Size = New System.Drawing.Size(129, 20)
        Me.ust_stoimost.TabIndex = 19
        Me.ust_stoimost.ThousandsSeparator = True
        '
        'ust_nacenku
        '
        Me.ust_nacenku.DecimalPlaces = 2
        Me.ust_nacenku.Location = New System.Drawing.Point(152, 65)
        Me.ust_nacenku.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.ust_nacenku.Minimum = New Decimal(New Integer() {1241513984, 370409800, 542101, -2147483648})
        Me.ust_nacenku.Name = "ust_nacenku"
        Me.ust_nacenku.Size = New System.Drawing.Size(100, 20)
        Me.ust_nacenku.TabIndex = 18
        '
        'Btn_odinak_nacenk
        '
        Me.Btn_odinak_nacenk.Location = New System.Drawing.Point(528, 424)
        Me.Btn_odinak_nacenk.Name = "Btn_odinak_nacenk"
        Me.Btn_odinak_nacenk.Size = New System.Drawing.Size(205, 23)
        Me.Btn_odinak_nacenk.TabIndex = 9
        Me.Btn_odinak_nacenk.Text = "Установить одинаковую наценку"
        Me.Btn_odinak_nacenk.UseVisualStyleBackColor = True
        Me.Btn_odinak_nacenk.Visible = False
        '
        'Btn_prim
        '
        Me.Btn_prim.Location = New System.Drawing.Point(480, 484)
        Me.Btn_prim.Name = "Btn_prim"
        Me.Btn_prim.Size = New System.Drawing.Size(75, 23)
        Me.Btn_prim.TabIndex = 10
        Me.Btn_prim.Text = "Применить"
        Me.Btn_prim.UseVisualStyleBackColor = True
        '
        'Btn_ok
        '
        Me.Btn_ok.Location = New System.Drawing.Point(577, 484)
        Me.Btn_ok.Name = "Btn_ok"
        Me.Btn_ok.Size = New System.Drawing.Size(75, 23)
        Me.Btn_ok.TabIndex = 11
        Me.Btn_ok.Text = "ОК"
        Me.Btn_ok.UseVisualStyleBackColor = True
        '
        'Btn_cancel
        '
        Me.Btn_cancel.Location = New System.Drawing.Point(670, 484)
        Me.Btn_cancel.Name = "Btn_cancel"
        Me.Btn_cancel.Size = New System.Drawing.Size(75, 23)
        Me.Btn_cancel.TabIndex = 12
        Me.Btn_cancel.Text = "Отмена"
        Me.Btn_cancel.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(757, 228)
        Me.TabControl1.TabIndex = 13
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Prop_izmen_stoimost)
        Me.TabPage1.Controls.Add(Me.min_nacenka)
        Me.TabPage1.Controls.Add(Me.nacenka_rek)
        Me.TabPage1.Controls.Add(Me.tek_nacenka)
        Me.TabPage1.Controls.Add(Me.min_tek_nacenka)
        Me.TabPage1.Controls.Add(Me.max_tek_nacenka)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.ust_nacenku)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(749, 202)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Наценка"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Prop_izmen_stoimost
        '
        Me.Prop_izmen_stoimost.AutoSize = True
        Me.Prop_izmen_stoimost.Location = New System.Drawing.Point(13, 170)
        Me.Prop_izmen_stoimost.Name = "Prop_izmen_stoimost"
        Me.Prop_izmen_stoimost.Size = New System.Drawing.Size(240, 17)
        Me.Prop_izmen_stoimost.TabIndex = 47
        Me.Prop_izmen_stoimost.Text = "Пропорциональное изменение стоимости"
        Me.Prop_izmen_stoimost.UseVisualStyleBackColor = True
        '
        'min_nacenka
        '
        Me.min_nacenka.AutoSize = True
        Me.min_nacenka.Location = New System.Drawing.Point(415, 67)
        Me.min_nacenka.Name = "min_nacenka"
        Me.min_nacenka.Size = New System.Drawing.Size(16, 13)
        Me.min_nacenka.TabIndex = 45
        Me.min_nacenka.Text = "---"
        '
        'nacenka_rek
        '
        Me.nacenka_rek.AutoSize = True
        Me.nacenka_rek.Location = New System.Drawing.Point(552, 67)
        Me.nacenka_rek.Name = "nacenka_rek"
        Me.nacenka_rek.Size = New System.Drawing.Size(16, 13)
        Me.nacenka_rek.TabIndex = 41
        Me.nacenka_rek.Text = "---"
        '
        'tek_nacenka
        '
        Me.tek_nacenka.AutoSize = True
        Me.tek_nacenka.ForeColor = System.Drawing.Color.Orange
        Me.tek_nacenka.Location = New System.Drawing.Point(278, 67)
        Me.tek_nacenka.Name = "tek_nacenka"
        Me.tek_nacenka.Size = New System.Drawing.Size(16, 13)
        Me.tek_nacenka.TabIndex = 36
        Me.tek_nacenka.Text = "---"
        '
        'min_tek_nacenka
        '
        Me.min_tek_nacenka.AutoSize = True
        Me.min_tek_nacenka.ForeColor = System.Drawing.Color.Red
        Me.min_tek_nacenka.Location = New System.Drawing.Point(278, 85)
        Me.min_tek_nacenka.Name = "min_tek_nacenka"
        Me.min_tek_nacenka.Size = New System.Drawing.Size(16, 13)
        Me.min_tek_nacenka.TabIndex = 35
        Me.min_tek_nacenka.Text = "---"
        '
        'max_tek_nacenka
        '
        Me.max_tek_nacenka.AutoSize = True
        Me.max_tek_nacenka.ForeColor = System.Drawing.Color.LimeGreen
        Me.max_tek_nacenka.Location = New System.Drawing.Point(278, 49)
        Me.max_tek_nacenka.Name = "max_tek_nacenka"
        Me.max_tek_nacenka.Size = New System.Drawing.Size(16, 13)
        Me.max_tek_nacenka.TabIndex = 34
        Me.max_tek_nacenka.Text = "---"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.LimeGreen
        Me.Label19.Location = New System.Drawing.Point(552, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(115, 13)
        Me.Label19.TabIndex = 33
        Me.Label19.Text = "Рекомендованная"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Red
        Me.Label18.Location = New System.Drawing.Point(415, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(89, 13)
        Me.Label18.TabIndex = 32
        Me.Label18.Text = "Минимальная"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label17.Location = New System.Drawing.Point(278, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(59, 13)
        Me.Label17.TabIndex = 31
        Me.Label17.Text = "Текущая"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label15.Location = New System.Drawing.Point(13, 67)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(75, 13)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "Наценка, %"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Tarif_stoimost)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.Tarif_skidka_sred)
        Me.TabPage2.Controls.Add(Me.Tarif_skidka_min)
        Me.TabPage2.Controls.Add(Me.Tarif_skidka_max)
        Me.TabPage2.Controls.Add(Me.Skidka_ot_tarifa_max)
        Me.TabPage2.Controls.Add(Me.Tek_skidka_ot_tarifa_sred)
        Me.TabPage2.Controls.Add(Me.Tek_skidka_ot_tarifa_min)
        Me.TabPage2.Controls.Add(Me.Tek_skidka_ot_tarifa_max)
        Me.TabPage2.Controls.Add(Me.Label30)
        Me.TabPage2.Controls.Add(Me.Label31)
        Me.TabPage2.Controls.Add(Me.Label32)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.skidka_ot_tarifa)
        Me.TabPage2.Controls.Add(Me.Stoimost_po_tarifu)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(749, 202)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Тариф"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Tarif_stoimost
        '
        Me.Tarif_stoimost.AutoSize = True
        Me.Tarif_stoimost.Location = New System.Drawing.Point(552, 120)
        Me.Tarif_stoimost.Name = "Tarif_stoimost"
        Me.Tarif_stoimost.Size = New System.Drawing.Size(16, 13)
        Me.Tarif_stoimost.TabIndex = 62
        Me.Tarif_stoimost.Text = "---"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label26.Location = New System.Drawing.Point(13, 120)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(103, 13)
        Me.Label26.TabIndex = 61
        Me.Label26.Text = "Стоимость, руб."
        '
        'Tarif_skidka_sred
        '
        Me.Tarif_skidka_sred.AutoSize = True
        Me.Tarif_skidka_sred.Location = New System.Drawing.Point(552, 67)
        Me.Tarif_skidka_sred.Name = "Tarif_skidka_sred"
        Me.Tarif_skidka_sred.Size = New System.Drawing.Size(16, 13)
        Me.Tarif_skidka_sred.TabIndex = 60
        Me.Tarif_skidka_sred.Text = "---"
        '
        'Tarif_skidka_min
        '
        Me.Tarif_skidka_min.AutoSize = True
        Me.Tarif_skidka_min.ForeColor = System.Drawing.Color.Red
        Me.Tarif_skidka_min.Location = New System.Drawing.Point(552, 85)
        Me.Tarif_skidka_min.Name = "Tarif_skidka_min"
        Me.Tarif_skidka_min.Size = New System.Drawing.Size(16, 13)
        Me.Tarif_skidka_min.TabIndex = 59
        Me.Tarif_skidka_min.Text = "---"
        '
        'Tarif_skidka_max
        '
        Me.Tarif_skidka_max.AutoSize = True
        Me.Tarif_skidka_max.ForeColor = System.Drawing.Color.LimeGreen
        Me.Tarif_skidka_max.Location = New System.Drawing.Point(552, 49)
        Me.Tarif_skidka_max.Name = "Tarif_skidka_max"
        Me.Tarif_skidka_max.Size = New System.Drawing.Size(16, 13)
        Me.Tarif_skidka_max.TabIndex = 58
        Me.Tarif_skidka_max.Text = "---"
        '
        'Skidka_ot_tarifa_max
        '
        Me.Skidka_ot_tarifa_max.AutoSize = True
        Me.Skidka_ot_tarifa_max.ForeColor = System.Drawing.Color.Red
        Me.Skidka_ot_tarifa_max.Location = New System.Drawing.Point(415, 67)
        Me.Skidka_ot_tarifa_max.Name = "Skidka_ot_tarifa_max"
        Me.Skidka_ot_tarifa_max.Size = New System.Drawing.Size(16, 13)
        Me.Skidka_ot_tarifa_max.TabIndex = 57
        Me.Skidka_ot_tarifa_max.Text = "---"
        '
        'Tek_skidka_ot_tarifa_sred
        '
        Me.Tek_skidka_ot_tarifa_sred.AutoSize = True
        Me.Tek_skidka_ot_tarifa_sred.ForeColor = System.Drawing.Color.Orange
        Me.Tek_skidka_ot_tarifa_sred.Location = New System.Drawing.Point(278, 67)
        Me.Tek_skidka_ot_tarifa_sred.Name = "Tek_skidka_ot_tarifa_sred"
        Me.Tek_skidka_ot_tarifa_sred.Size = New System.Drawing.Size(16, 13)
        Me.Tek_skidka_ot_tarifa_sred.TabIndex = 55
        Me.Tek_skidka_ot_tarifa_sred.Text = "---"
        '
        'Tek_skidka_ot_tarifa_min
        '
        Me.Tek_skidka_ot_tarifa_min.AutoSize = True
        Me.Tek_skidka_ot_tarifa_min.ForeColor = System.Drawing.Color.Red
        Me.Tek_skidka_ot_tarifa_min.Location = New System.Drawing.Point(278, 85)
        Me.Tek_skidka_ot_tarifa_min.Name = "Tek_skidka_ot_tarifa_min"
        Me.Tek_skidka_ot_tarifa_min.Size = New System.Drawing.Size(16, 13)
        Me.Tek_skidka_ot_tarifa_min.TabIndex = 54
        Me.Tek_skidka_ot_tarifa_min.Text = "---"
        '
        'Tek_skidka_ot_tarifa_max
        '
        Me.Tek_skidka_ot_tarifa_max.AutoSize = True
        Me.Tek_skidka_ot_tarifa_max.ForeColor = System.Drawing.Color.LimeGreen
        Me.Tek_skidka_ot_tarifa_max.Location = New System.Drawing.Point(278, 49)
        Me.Tek_skidka_ot_tarifa_max.Name = "Tek_skidka_ot_tarifa_max"
        Me.Tek_skidka_ot_tarifa_max.Size = New System.Drawing.Size(16, 13)
        Me.Tek_skidka_ot_tarifa_max.TabIndex = 53
        Me.Tek_skidka_ot_tarifa_max.Text = "---"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.LimeGreen
        Me.Label30.Location = New System.Drawing.Point(552, 20)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(45, 13)
        Me.Label30.TabIndex = 52
        Me.Label30.Text = "Тариф"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Red
        Me.Label31.Location = New System.Drawing.Point(415, 20)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(96, 13)
        Me.Label31.TabIndex = 51
        Me.Label31.Text = "Максимальная"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label32.Location = New System.Drawing.Point(278, 20)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(59, 13)
        Me.Label32.TabIndex = 50
        Me.Label32.Text = "Текущая"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label24.Location = New System.Drawing.Point(13, 67)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(135, 13)
        Me.Label24.TabIndex = 49
        Me.Label24.Text = "Скидка от тарифа, %:"
        '
        'skidka_ot_tarifa
        '
        Me.skidka_ot_tarifa.DecimalPlaces = 2
        Me.skidka_ot_tarifa.Location = New System.Drawing.Point(152, 65)
        Me.skidka_ot_tarifa.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.skidka_ot_tarifa.Minimum = New Decimal(New Integer() {1241513984, 370409800, 542101, -2147483648})
        Me.skidka_ot_tarifa.Name = "skidka_ot_tarifa"
        Me.skidka_ot_tarifa.Size = New System.Drawing.Size(100, 20)
        Me.skidka_ot_tarifa.TabIndex = 48
        '
        'Stoimost_po_tarifu
        '
        Me.Stoimost_po_tarifu.AutoSize = True
        Me.Stoimost_po_tarifu.Location = New System.Drawing.Point(13, 170)
        Me.Stoimost_po_tarifu.Name = "Stoimost_po_tarifu"
        Me.Stoimost_po_tarifu.Size = New System.Drawing.Size(255, 17)
        Me.Stoimost_po_tarifu.TabIndex = 47
        Me.Stoimost_po_tarifu.Text = "Установить стоимость на основании тарифа"
        Me.Stoimost_po_tarifu.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Prop_izmen_stoimost_ылшвлф)
        Me.TabPage3.Controls.Add(Me.max_skidka)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.skidka)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(749, 202)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Скидка"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Prop_izmen_stoimost_ылшвлф
        '
        Me.Prop_izmen_stoimost_ылшвлф.AutoSize = True
        Me.Prop_izmen_stoimost_ылшвлф.Checked = True
        Me.Prop_izmen_stoimost_ылшвлф.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Prop_izmen_stoimost_ылшвлф.Enabled = False
        Me.Prop_izmen_stoimost_ылшвлф.Location = New System.Drawing.Point(13, 170)
        Me.Prop_izmen_stoimost_ылшвлф.Name = "Prop_izmen_stoimost_ылшвлф"
        Me.Prop_izmen_stoimost_ылшвлф.Size = New System.Drawing.Size(240, 17)
        Me.Prop_izmen_stoimost_ылшвлф.TabIndex = 46
        Me.Prop_izmen_stoimost_ылшвлф.Text = "Пропорциональное изменение стоимости"
        Me.Prop_izmen_stoimost_ылшвлф.UseVisualStyleBackColor = True
        '
        'max_skidka
        '
        Me.max_skidka.AutoSize = True
        Me.max_skidka.Location = New System.Drawing.Point(278, 67)
        Me.max_skidka.Name = "max_skidka"
        Me.max_skidka.Size = New System.Drawing.Size(16, 13)
        Me.max_skidka.TabIndex = 26
        Me.max_skidka.Text = "---"
        '
        'sebestoimost
        '
        Me.sebestoimost.AutoSize = True
        Me.sebestoimost.Location = New System.Drawing.Point(282, 389)
        Me.sebestoimost.Name = "sebestoimost"
        Me.sebestoimost.Size = New System.Drawing.Size(16, 13)
        Me.sebestoimost.TabIndex = 44
        Me.sebestoimost.Text = "---"
        '
        'marja_rek
        '
        Me.marja_rek.AutoSize = True
        Me.marja_rek.Location = New System.Drawing.Point(556, 334)
        Me.marja_rek.Name = "marja_rek"
        Me.marja_rek.Size = New System.Drawing.Size(16, 13)
        Me.marja_rek.TabIndex = 43
        Me.marja_rek.Text = "---"
        '
        'stoimost_rek
        '
        Me.stoimost_rek.AutoSize = True
        Me.stoimost_rek.Location = New System.Drawing.Point(556, 301)
        Me.stoimost_rek.Name = "stoimost_rek"
        Me.stoimost_rek.Size = New System.Drawing.Size(16, 13)
        Me.stoimost_rek.TabIndex = 42
        Me.stoimost_rek.Text = "---"
        '
        'min_marja
        '
        Me.min_marja.AutoSize = True
        Me.min_marja.Location = New System.Drawing.Point(419, 334)
        Me.min_marja.Name = "min_marja"
        Me.min_marja.Size = New System.Drawing.Size(16, 13)
        Me.min_marja.TabIndex = 40
        Me.min_marja.Text = "---"
        '
        'min_stoimost
        '
        Me.min_stoimost.AutoSize = True
        Me.min_stoimost.Location = New System.Drawing.Point(419, 301)
        Me.min_stoimost.Name = "min_stoimost"
        Me.min_stoimost.Size = New System.Drawing.Size(16, 13)
        Me.min_stoimost.TabIndex = 39
        Me.min_stoimost.Text = "---"
        '
        'tek_marja
        '
        Me.tek_marja.AutoSize = True
        Me.tek_marja.ForeColor = System.Drawing.Color.Orange
        Me.tek_marja.Location = New System.Drawing.Point(282, 334)
        Me.tek_marja.Name = "tek_marja"
        Me.tek_marja.Size = New System.Drawing.Size(16, 13)
        Me.tek_marja.TabIndex = 38
        Me.tek_marja.Text = "---"
        '
        'tek_stoimost
        '
        Me.tek_stoimost.AutoSize = True
        Me.tek_stoimost.ForeColor = System.Drawing.Color.Orange
        Me.tek_stoimost.Location = New System.Drawing.Point(282, 301)
        Me.tek_stoimost.Name = "tek_stoimost"
        Me.tek_stoimost.Size = New System.Drawing.Size(16, 13)
        Me.tek_stoimost.TabIndex = 37
        Me.tek_stoimost.Text = "---"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label16.Location = New System.Drawing.Point(14, 389)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(103, 13)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "Себестоимость:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label10.Location = New System.Drawing.Point(13, 334)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(79, 13)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "Маржа, руб."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label11.Location = New System.Drawing.Point(13, 301)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(103, 13)
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "Стоимость, руб."
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label20.Location = New System.Drawing.Point(13, 459)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(300, 13)
        Me.Label20.TabIndex = 47
        Me.Label20.Text = "* Все цены указаны в рублях без учета НДС 18%"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.LimeGreen
        Me.Label1.Location = New System.Drawing.Point(556, 257)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(115, 13)
        Me.Label1.TabIndex = 50
        Me.Label1.Text = "Рекомендованная"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(419, 257)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 13)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "Минимальная"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(282, 257)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 13)
        Me.Label3.TabIndex = 48
        Me.Label3.Text = "Текущая"
        '
        'Dialog_margin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(757, 519)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Btn_odinak_nacenk)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.sebestoimost)
        Me.Controls.Add(Me.marja_rek)
        Me.Controls.Add(Me.stoimost_rek)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Btn_cancel)
        Me.Controls.Add(Me.min_marja)
        Me.Controls.Add(Me.Btn_ok)
        Me.Controls.Add(Me.min_stoimost)
        Me.Controls.Add(Me.Btn_prim)
        Me.Controls.Add(Me.tek_marja)
        Me.Controls.Add(Me.tek_stoimost)
        Me.Controls.Add(Me.ust_stoimost)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.ust_marja)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog_margin"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Управление ценой"
        CType(Me.skidka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ust_marja, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ust_stoimost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ust_nacenku, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.skidka_ot_tarifa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Btn_odinak_nacenk As System.Windows.Forms.Button
    Friend WithEvents Btn_prim As System.Windows.Forms.Button
    Friend WithEvents Btn_ok As System.Windows.Forms.Button
    Friend WithEvents Btn_cancel As System.Windows.Forms.Button
    Friend WithEvents ust_nacenku As System.Windows.Forms.NumericUpDown
    Friend WithEvents ust_stoimost As System.Windows.Forms.NumericUpDown
    Friend WithEvents skidka As System.Windows.Forms.NumericUpDown
    Friend WithEvents ust_marja As System.Windows.Forms.NumericUpDown
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents tek_nacenka As System.Windows.Forms.Label
    Friend WithEvents min_tek_nacenka As System.Windows.Forms.Label
    Friend WithEvents max_tek_nacenka As System.Windows.Forms.Label
    Friend WithEvents tek_marja As System.Windows.Forms.Label
    Friend WithEvents tek_stoimost As System.Windows.Forms.Label
    Friend WithEvents min_marja As System.Windows.Forms.Label
    Friend WithEvents min_stoimost As System.Windows.Forms.Label
    Friend WithEvents sebestoimost As System.Windows.Forms.Label
    Friend WithEvents marja_rek As System.Windows.Forms.Label
    Friend WithEvents stoimost_rek As System.Windows.Forms.Label
    Friend WithEvents nacenka_rek As System.Windows.Forms.Label
    Friend WithEvents min_nacenka As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Prop_izmen_stoimost_ылшвлф As System.Windows.Forms.CheckBox
    Friend WithEvents max_skidka As System.Windows.Forms.Label
    Friend WithEvents Prop_izmen_stoimost As System.Windows.Forms.CheckBox
    Friend WithEvents Stoimost_po_tarifu As System.Windows.Forms.CheckBox
    Friend WithEvents Tarif_stoimost As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Tarif_skidka_sred As System.Windows.Forms.Label
    Friend WithEvents Tarif_skidka_min As System.Windows.Forms.Label
    Friend WithEvents Tarif_skidka_max As System.Windows.Forms.Label
    Friend WithEvents Skidka_ot_tarifa_max As System.Windows.Forms.Label
    Friend WithEvents Tek_skidka_ot_tarifa_sred As System.Windows.Forms.Label
    Friend WithEvents Tek_skidka_ot_tarifa_min As System.Windows.Forms.Label
    Friend WithEvents Tek_skidka_ot_tarifa_max As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents skidka_ot_tarifa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
