Partial Class FormTKP
    Inherits System.Windows.Forms.Form

    'REQUIRED BY THE WINDOWS FORM DESIGNER
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormTKP))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.procent_rabot = New System.Windows.Forms.NumericUpDown()
        Me.pokaz_kommen = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.naimenovanie_rabot = New System.Windows.Forms.TextBox()
        Me.grup_odinak_poz = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.raboti_odnoy_poz = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.skrit_raboti_v_mater = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SPEC_kolvo = New System.Windows.Forms.CheckBox()
        Me.SPEC_supplier = New System.Windows.Forms.CheckBox()
        Me.SPEC_article = New System.Windows.Forms.CheckBox()
        Me.SPEC_price_for_poz = New System.Windows.Forms.CheckBox()
        Me.SPEC_obsh_stoimost = New System.Windows.Forms.CheckBox()
        Me.SR_group = New System.Windows.Forms.CheckBox()
        Me.SR_article = New System.Windows.Forms.CheckBox()
        Me.SR_price_for_poz = New System.Windows.Forms.CheckBox()
        Me.SR_obsh_stoimost = New System.Windows.Forms.CheckBox()
        Me.Specification = New System.Windows.Forms.CheckBox()
        Me.Lab_spec = New System.Windows.Forms.Label()
        Me.Proekt = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Lab_proekt = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Istochnik = New System.Windows.Forms.ComboBox()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Btn_select_date = New System.Windows.Forms.Button()
        Me.Btn_make_nomer_kp = New System.Windows.Forms.Button()
        Me.DK_podpisant = New System.Windows.Forms.TextBox()
        Me.DK_podpisant_doljnost = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.DK_Ruk_s_pravom_podpis = New System.Windows.Forms.CheckBox()
        Me.DP_zakazchik = New System.Windows.Forms.TextBox()
        Me.DP_obekt = New System.Windows.Forms.TextBox()
        Me.DP_osnovanie = New System.Windows.Forms.TextBox()
        Me.DP_meneger = New System.Windows.Forms.TextBox()
        Me.DP_nomer_proekta = New System.Windows.Forms.TextBox()
        Me.DP_ot_data = New System.Windows.Forms.TextBox()
        Me.DP_kom_pred_nomer = New System.Windows.Forms.TextBox()
        Me.DP_zakazchik_CB = New System.Windows.Forms.CheckBox()
        Me.DP_obekt_CB = New System.Windows.Forms.CheckBox()
        Me.DP_osnovanie_CB = New System.Windows.Forms.CheckBox()
        Me.DP_meneger_CB = New System.Windows.Forms.CheckBox()
        Me.DP_nomer_proekta_CB = New System.Windows.Forms.CheckBox()
        Me.DP_ot_data_CB = New System.Windows.Forms.CheckBox()
        Me.DP_kom_pred_nomer_CB = New System.Windows.Forms.CheckBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TKP_Prim_tip2 = New System.Windows.Forms.TextBox()
        Me.TKP_Prim_tip1 = New System.Windows.Forms.TextBox()
        Me.TKP_Prim_znach10 = New System.Windows.Forms.TextBox()
        Me.TKP_Prim_znach9 = New System.Windows.Forms.TextBox()
        Me.TKP_Prim_znach8 = New System.Windows.Forms.TextBox()
        Me.TKP_Prim_znach7 = New System.Windows.Forms.TextBox()
        Me.TKP_Prim_znach6 = New System.Windows.Forms.TextBox()
        Me.TKP_Prim_znach5 = New System.Windows.Forms.TextBox()
        Me.TKP_Prim_znach4 = New System.Windows.Forms.TextBox()
        Me.TKP_Prim_znach3 = New System.Windows.Forms.TextBox()
        Me.TKP_Prim10 = New System.Windows.Forms.CheckBox()
        Me.TKP_Prim9 = New System.Windows.Forms.CheckBox()
        Me.TKP_Prim8 = New System.Windows.Forms.CheckBox()
        Me.TKP_Prim7 = New System.Windows.Forms.CheckBox()
        Me.TKP_Prim6 = New System.Windows.Forms.CheckBox()
        Me.TKP_Prim5 = New System.Windows.Forms.CheckBox()
        Me.TKP_Prim4 = New System.Windows.Forms.CheckBox()
        Me.TKP_Prim3 = New System.Windows.Forms.CheckBox()
        Me.TKP_Prim2 = New System.Windows.Forms.CheckBox()
        Me.TKP_Prim1 = New System.Windows.Forms.CheckBox()
        Me.Btn_apply = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.procent_rabot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(487, 450)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 20
        Me.Button1.Text = "Создать"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(589, 450)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 21
        Me.Button2.Text = "Отмена"
        Me.Button2.UseVisualStyleBackColor = True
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
        Me.TabControl1.Size = New System.Drawing.Size(676, 435)
        Me.TabControl1.TabIndex = 31
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel7)
        Me.TabPage1.Controls.Add(Me.procent_rabot)
        Me.TabPage1.Controls.Add(Me.pokaz_kommen)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Panel6)
        Me.TabPage1.Controls.Add(Me.naimenovanie_rabot)
        Me.TabPage1.Controls.Add(Me.grup_odinak_poz)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Panel4)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Panel3)
        Me.TabPage1.Controls.Add(Me.raboti_odnoy_poz)
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Controls.Add(Me.skrit_raboti_v_mater)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.SPEC_kolvo)
        Me.TabPage1.Controls.Add(Me.SPEC_supplier)
        Me.TabPage1.Controls.Add(Me.SPEC_article)
        Me.TabPage1.Controls.Add(Me.SPEC_price_for_poz)
        Me.TabPage1.Controls.Add(Me.SPEC_obsh_stoimost)
        Me.TabPage1.Controls.Add(Me.SR_group)
        Me.TabPage1.Controls.Add(Me.SR_article)
        Me.TabPage1.Controls.Add(Me.SR_price_for_poz)
        Me.TabPage1.Controls.Add(Me.SR_obsh_stoimost)
        Me.TabPage1.Controls.Add(Me.Specification)
        Me.TabPage1.Controls.Add(Me.Lab_spec)
        Me.TabPage1.Controls.Add(Me.Proekt)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Lab_proekt)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Istochnik)
        Me.TabPage1.Controls.Add(Me.Panel17)
        Me.TabPage1.Controls.Add(Me.Panel5)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(668, 409)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Формат КП"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Location = New System.Drawing.Point(12, 331)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(610, 1)
        Me.Panel7.TabIndex = 68
        '
        'procent_rabot
        '
        Me.procent_rabot.DecimalPlaces = 2
        Me.procent_rabot.Enabled = False
        Me.procent_rabot.Location = New System.Drawing.Point(403, 276)
        Me.procent_rabot.Name = "procent_rabot"
        Me.procent_rabot.Size = New System.Drawing.Size(68, 20)
        Me.procent_rabot.TabIndex = 57
        Me.procent_rabot.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'pokaz_kommen
        '
        Me.pokaz_kommen.AutoSize = True
        Me.pokaz_kommen.Location = New System.Drawing.Point(13, 350)
        Me.pokaz_kommen.Name = "pokaz_kommen"
        Me.pokaz_kommen.Size = New System.Drawing.Size(174, 17)
        Me.pokaz_kommen.TabIndex = 63
        Me.pokaz_kommen.Text = "Показывать комментарии (*)"
        Me.pokaz_kommen.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(476, 279)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(15, 13)
        Me.Label12.TabIndex = 56
        Me.Label12.Text = "%"
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Location = New System.Drawing.Point(541, 97)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1, 80)
        Me.Panel6.TabIndex = 67
        '
        'naimenovanie_rabot
        '
        Me.naimenovanie_rabot.Enabled = False
        Me.naimenovanie_rabot.Location = New System.Drawing.Point(401, 250)
        Me.naimenovanie_rabot.Name = "naimenovanie_rabot"
        Me.naimenovanie_rabot.Size = New System.Drawing.Size(226, 20)
        Me.naimenovanie_rabot.TabIndex = 55
        Me.naimenovanie_rabot.Text = "Электромонтажные работы"
        '
        'grup_odinak_poz
        '
        Me.grup_odinak_poz.AutoSize = True
        Me.grup_odinak_poz.Location = New System.Drawing.Point(13, 373)
        Me.grup_odinak_poz.Name = "grup_odinak_poz"
        Me.grup_odinak_poz.Size = New System.Drawing.Size(206, 17)
        Me.grup_odinak_poz.TabIndex = 61
        Me.grup_odinak_poz.Text = "Группировать одинаковые позиции"
        Me.grup_odinak_poz.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(213, 278)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(146, 13)
        Me.Label11.TabIndex = 54
        Me.Label11.Text = "Процент позиции ""Работы"""
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(439, 97)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 80)
        Me.Panel4.TabIndex = 66
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(213, 253)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(179, 13)
        Me.Label10.TabIndex = 53
        Me.Label10.Text = "Наименование позиции ""Работы"""
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(370, 97)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1, 80)
        Me.Panel3.TabIndex = 65
        '
        'raboti_odnoy_poz
        '
        Me.raboti_odnoy_poz.AutoSize = True
        Me.raboti_odnoy_poz.Enabled = False
        Me.raboti_odnoy_poz.Location = New System.Drawing.Point(186, 229)
        Me.raboti_odnoy_poz.Name = "raboti_odnoy_poz"
        Me.raboti_odnoy_poz.Size = New System.Drawing.Size(210, 17)
        Me.raboti_odnoy_poz.TabIndex = 48
        Me.raboti_odnoy_poz.Text = "Показать ""Работы"" одной позицией"
        Me.raboti_odnoy_poz.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(289, 97)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1, 80)
        Me.Panel2.TabIndex = 64
        '
        'skrit_raboti_v_mater
        '
        Me.skrit_raboti_v_mater.AutoSize = True
        Me.skrit_raboti_v_mater.Enabled = False
        Me.skrit_raboti_v_mater.Location = New System.Drawing.Point(162, 206)
        Me.skrit_raboti_v_mater.Name = "skrit_raboti_v_mater"
        Me.skrit_raboti_v_mater.Size = New System.Drawing.Size(198, 17)
        Me.skrit_raboti_v_mater.TabIndex = 41
        Me.skrit_raboti_v_mater.Text = "Скрыть ""Работы"" в ""Материалах"""
        Me.skrit_raboti_v_mater.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(211, 97)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1, 80)
        Me.Panel1.TabIndex = 62
        '
        'SPEC_kolvo
        '
        Me.SPEC_kolvo.AutoSize = True
        Me.SPEC_kolvo.Checked = True
        Me.SPEC_kolvo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SPEC_kolvo.Enabled = False
        Me.SPEC_kolvo.Location = New System.Drawing.Point(579, 148)
        Me.SPEC_kolvo.Name = "SPEC_kolvo"
        Me.SPEC_kolvo.Size = New System.Drawing.Size(15, 14)
        Me.SPEC_kolvo.TabIndex = 45
        Me.SPEC_kolvo.UseVisualStyleBackColor = True
        '
        'SPEC_supplier
        '
        Me.SPEC_supplier.AutoSize = True
        Me.SPEC_supplier.Checked = True
        Me.SPEC_supplier.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SPEC_supplier.Enabled = False
        Me.SPEC_supplier.Location = New System.Drawing.Point(485, 148)
        Me.SPEC_supplier.Name = "SPEC_supplier"
        Me.SPEC_supplier.Size = New System.Drawing.Size(15, 14)
        Me.SPEC_supplier.TabIndex = 44
        Me.SPEC_supplier.UseVisualStyleBackColor = True
        '
        'SPEC_article
        '
        Me.SPEC_article.AutoSize = True
        Me.SPEC_article.Checked = True
        Me.SPEC_article.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SPEC_article.Enabled = False
        Me.SPEC_article.Location = New System.Drawing.Point(328, 148)
        Me.SPEC_article.Name = "SPEC_article"
        Me.SPEC_article.Size = New System.Drawing.Size(15, 14)
        Me.SPEC_article.TabIndex = 43
        Me.SPEC_article.UseVisualStyleBackColor = True
        '
        'SPEC_price_for_poz
        '
        Me.SPEC_price_for_poz.AutoSize = True
        Me.SPEC_price_for_poz.Enabled = False
        Me.SPEC_price_for_poz.Location = New System.Drawing.Point(240, 148)
        Me.SPEC_price_for_poz.Name = "SPEC_price_for_poz"
        Me.SPEC_price_for_poz.Size = New System.Drawing.Size(15, 14)
        Me.SPEC_price_for_poz.TabIndex = 46
        Me.SPEC_price_for_poz.UseVisualStyleBackColor = True
        '
        'SPEC_obsh_stoimost
        '
        Me.SPEC_obsh_stoimost.AutoSize = True
        Me.SPEC_obsh_stoimost.Checked = True
        Me.SPEC_obsh_stoimost.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SPEC_obsh_stoimost.Enabled = False
        Me.SPEC_obsh_stoimost.Location = New System.Drawing.Point(162, 148)
        Me.SPEC_obsh_stoimost.Name = "SPEC_obsh_stoimost"
        Me.SPEC_obsh_stoimost.Size = New System.Drawing.Size(15, 14)
        Me.SPEC_obsh_stoimost.TabIndex = 49
        Me.SPEC_obsh_stoimost.UseVisualStyleBackColor = True
        '
        'SR_group
        '
        Me.SR_group.AutoSize = True
        Me.SR_group.Checked = True
        Me.SR_group.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SR_group.Location = New System.Drawing.Point(398, 114)
        Me.SR_group.Name = "SR_group"
        Me.SR_group.Size = New System.Drawing.Size(15, 14)
        Me.SR_group.TabIndex = 51
        Me.SR_group.UseVisualStyleBackColor = True
        '
        'SR_article
        '
        Me.SR_article.AutoSize = True
        Me.SR_article.Location = New System.Drawing.Point(328, 115)
        Me.SR_article.Name = "SR_article"
        Me.SR_article.Size = New System.Drawing.Size(15, 14)
        Me.SR_article.TabIndex = 42
        Me.SR_article.UseVisualStyleBackColor = True
        '
        'SR_price_for_poz
        '
        Me.SR_price_for_poz.AutoSize = True
        Me.SR_price_for_poz.Checked = True
        Me.SR_price_for_poz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SR_price_for_poz.Location = New System.Drawing.Point(240, 114)
        Me.SR_price_for_poz.Name = "SR_price_for_poz"
        Me.SR_price_for_poz.Size = New System.Drawing.Size(15, 14)
        Me.SR_price_for_poz.TabIndex = 50
        Me.SR_price_for_poz.UseVisualStyleBackColor = True
        '
        'SR_obsh_stoimost
        '
        Me.SR_obsh_stoimost.AutoSize = True
        Me.SR_obsh_stoimost.Checked = True
        Me.SR_obsh_stoimost.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SR_obsh_stoimost.Enabled = False
        Me.SR_obsh_stoimost.Location = New System.Drawing.Point(162, 115)
        Me.SR_obsh_stoimost.Name = "SR_obsh_stoimost"
        Me.SR_obsh_stoimost.Size = New System.Drawing.Size(15, 14)
        Me.SR_obsh_stoimost.TabIndex = 47
        Me.SR_obsh_stoimost.UseVisualStyleBackColor = True
        '
        'Specification
        '
        Me.Specification.AutoSize = True
        Me.Specification.Location = New System.Drawing.Point(13, 148)
        Me.Specification.Name = "Specification"
        Me.Specification.Size = New System.Drawing.Size(15, 14)
        Me.Specification.TabIndex = 31
        Me.Specification.UseVisualStyleBackColor = True
        '
        'Lab_spec
        '
        Me.Lab_spec.AutoSize = True
        Me.Lab_spec.Location = New System.Drawing.Point(41, 148)
        Me.Lab_spec.Name = "Lab_spec"
        Me.Lab_spec.Size = New System.Drawing.Size(82, 13)
        Me.Lab_spec.TabIndex = 60
        Me.Lab_spec.Text = "Спецификация"
        '
        'Proekt
        '
        Me.Proekt.AutoSize = True
        Me.Proekt.Enabled = False
        Me.Proekt.Location = New System.Drawing.Point(13, 115)
        Me.Proekt.Name = "Proekt"
        Me.Proekt.Size = New System.Drawing.Size(15, 14)
        Me.Proekt.TabIndex = 40
        Me.Proekt.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(142, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 33)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "Общая стоимость"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lab_proekt
        '
        Me.Lab_proekt.AutoSize = True
        Me.Lab_proekt.Location = New System.Drawing.Point(41, 115)
        Me.Lab_proekt.Name = "Lab_proekt"
        Me.Lab_proekt.Size = New System.Drawing.Size(44, 13)
        Me.Lab_proekt.TabIndex = 59
        Me.Lab_proekt.Text = "Проект"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(219, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 33)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "Цена за позицию"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(300, 59)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 33)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "Артикул"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(375, 59)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 33)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "Группа"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(449, 59)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(91, 33)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "Производитель"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(553, 59)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 33)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Количество"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Источник"
        '
        'Istochnik
        '
        Me.Istochnik.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Istochnik.FormattingEnabled = True
        Me.Istochnik.Location = New System.Drawing.Point(100, 8)
        Me.Istochnik.Name = "Istochnik"
        Me.Istochnik.Size = New System.Drawing.Size(527, 21)
        Me.Istochnik.TabIndex = 32
        '
        'Panel17
        '
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Location = New System.Drawing.Point(13, 138)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(610, 1)
        Me.Panel17.TabIndex = 58
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Location = New System.Drawing.Point(135, 97)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 210)
        Me.Panel5.TabIndex = 52
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Btn_select_date)
        Me.TabPage2.Controls.Add(Me.Btn_make_nomer_kp)
        Me.TabPage2.Controls.Add(Me.DK_podpisant)
        Me.TabPage2.Controls.Add(Me.DK_podpisant_doljnost)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.DK_Ruk_s_pravom_podpis)
        Me.TabPage2.Controls.Add(Me.DP_zakazchik)
        Me.TabPage2.Controls.Add(Me.DP_obekt)
        Me.TabPage2.Controls.Add(Me.DP_osnovanie)
        Me.TabPage2.Controls.Add(Me.DP_meneger)
        Me.TabPage2.Controls.Add(Me.DP_nomer_proekta)
        Me.TabPage2.Controls.Add(Me.DP_ot_data)
        Me.TabPage2.Controls.Add(Me.DP_kom_pred_nomer)
        Me.TabPage2.Controls.Add(Me.DP_zakazchik_CB)
        Me.TabPage2.Controls.Add(Me.DP_obekt_CB)
        Me.TabPage2.Controls.Add(Me.DP_osnovanie_CB)
        Me.TabPage2.Controls.Add(Me.DP_meneger_CB)
        Me.TabPage2.Controls.Add(Me.DP_nomer_proekta_CB)
        Me.TabPage2.Controls.Add(Me.DP_ot_data_CB)
        Me.TabPage2.Controls.Add(Me.DP_kom_pred_nomer_CB)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(668, 409)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Описание"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Btn_select_date
        '
        Me.Btn_select_date.Image = CType(resources.GetObject("Btn_select_date.Image"), System.Drawing.Image)
        Me.Btn_select_date.Location = New System.Drawing.Point(414, 12)
        Me.Btn_select_date.Name = "Btn_select_date"
        Me.Btn_select_date.Size = New System.Drawing.Size(24, 23)
        Me.Btn_select_date.TabIndex = 44
        Me.Btn_select_date.UseVisualStyleBackColor = True
        '
        'Btn_make_nomer_kp
        '
        Me.Btn_make_nomer_kp.Image = CType(resources.GetObject("Btn_make_nomer_kp.Image"), System.Drawing.Image)
        Me.Btn_make_nomer_kp.Location = New System.Drawing.Point(169, 12)
        Me.Btn_make_nomer_kp.Name = "Btn_make_nomer_kp"
        Me.Btn_make_nomer_kp.Size = New System.Drawing.Size(24, 23)
        Me.Btn_make_nomer_kp.TabIndex = 43
        Me.Btn_make_nomer_kp.UseVisualStyleBackColor = True
        '
        'DK_podpisant
        '
        Me.DK_podpisant.Location = New System.Drawing.Point(125, 331)
        Me.DK_podpisant.Name = "DK_podpisant"
        Me.DK_podpisant.Size = New System.Drawing.Size(306, 20)
        Me.DK_podpisant.TabIndex = 42
        '
        'DK_podpisant_doljnost
        '
        Me.DK_podpisant_doljnost.Location = New System.Drawing.Point(125, 304)
        Me.DK_podpisant_doljnost.Name = "DK_podpisant_doljnost"
        Me.DK_podpisant_doljnost.Size = New System.Drawing.Size(306, 20)
        Me.DK_podpisant_doljnost.TabIndex = 41
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(13, 334)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(34, 13)
        Me.Label21.TabIndex = 40
        Me.Label21.Text = "ФИО"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(13, 307)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 13)
        Me.Label20.TabIndex = 39
        Me.Label20.Text = "Должность"
        '
        'DK_Ruk_s_pravom_podpis
        '
        Me.DK_Ruk_s_pravom_podpis.AutoSize = True
        Me.DK_Ruk_s_pravom_podpis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.DK_Ruk_s_pravom_podpis.Location = New System.Drawing.Point(13, 283)
        Me.DK_Ruk_s_pravom_podpis.Name = "DK_Ruk_s_pravom_podpis"
        Me.DK_Ruk_s_pravom_podpis.Size = New System.Drawing.Size(225, 17)
        Me.DK_Ruk_s_pravom_podpis.TabIndex = 38
        Me.DK_Ruk_s_pravom_podpis.Text = "Руководитель с правом подписи:"
        Me.DK_Ruk_s_pravom_podpis.UseVisualStyleBackColor = True
        '
        'DP_zakazchik
        '
        Me.DP_zakazchik.Location = New System.Drawing.Point(125, 121)
        Me.DP_zakazchik.Name = "DP_zakazchik"
        Me.DP_zakazchik.Size = New System.Drawing.Size(306, 20)
        Me.DP_zakazchik.TabIndex = 27
        '
        'DP_obekt
        '
        Me.DP_obekt.Location = New System.Drawing.Point(125, 196)
        Me.DP_obekt.Name = "DP_obekt"
        Me.DP_obekt.Size = New System.Drawing.Size(306, 20)
        Me.DP_obekt.TabIndex = 25
        '
        'DP_osnovanie
        '
        Me.DP_osnovanie.Location = New System.Drawing.Point(125, 170)
        Me.DP_osnovanie.Name = "DP_osnovanie"
        Me.DP_osnovanie.Size = New System.Drawing.Size(306, 20)
        Me.DP_osnovanie.TabIndex = 23
        '
        'DP_meneger
        '
        Me.DP_meneger.Location = New System.Drawing.Point(125, 144)
        Me.DP_meneger.Name = "DP_meneger"
        Me.DP_meneger.Size = New System.Drawing.Size(306, 20)
        Me.DP_meneger.TabIndex = 21
        '
        'DP_nomer_proekta
        '
        Me.DP_nomer_proekta.Location = New System.Drawing.Point(125, 66)
        Me.DP_nomer_proekta.Multiline = True
        Me.DP_nomer_proekta.Name = "DP_nomer_proekta"
        Me.DP_nomer_proekta.Size = New System.Drawing.Size(306, 49)
        Me.DP_nomer_proekta.TabIndex = 19
        '
        'DP_ot_data
        '
        Me.DP_ot_data.Location = New System.Drawing.Point(309, 14)
        Me.DP_ot_data.Name = "DP_ot_data"
        Me.DP_ot_data.Size = New System.Drawing.Size(99, 20)
        Me.DP_ot_data.TabIndex = 17
        '
        'DP_kom_pred_nomer
        '
        Me.DP_kom_pred_nomer.Location = New System.Drawing.Point(56, 14)
        Me.DP_kom_pred_nomer.Name = "DP_kom_pred_nomer"
        Me.DP_kom_pred_nomer.Size = New System.Drawing.Size(107, 20)
        Me.DP_kom_pred_nomer.TabIndex = 15
        '
        'DP_zakazchik_CB
        '
        Me.DP_zakazchik_CB.AutoSize = True
        Me.DP_zakazchik_CB.Checked = True
        Me.DP_zakazchik_CB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DP_zakazchik_CB.Location = New System.Drawing.Point(13, 123)
        Me.DP_zakazchik_CB.Name = "DP_zakazchik_CB"
        Me.DP_zakazchik_CB.Size = New System.Drawing.Size(74, 17)
        Me.DP_zakazchik_CB.TabIndex = 28
        Me.DP_zakazchik_CB.Text = "Заказчик"
        Me.DP_zakazchik_CB.UseVisualStyleBackColor = True
        '
        'DP_obekt_CB
        '
        Me.DP_obekt_CB.AutoSize = True
        Me.DP_obekt_CB.Checked = True
        Me.DP_obekt_CB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DP_obekt_CB.Location = New System.Drawing.Point(13, 198)
        Me.DP_obekt_CB.Name = "DP_obekt_CB"
        Me.DP_obekt_CB.Size = New System.Drawing.Size(64, 17)
        Me.DP_obekt_CB.TabIndex = 26
        Me.DP_obekt_CB.Text = "Объект"
        Me.DP_obekt_CB.UseVisualStyleBackColor = True
        '
        'DP_osnovanie_CB
        '
        Me.DP_osnovanie_CB.AutoSize = True
        Me.DP_osnovanie_CB.Checked = True
        Me.DP_osnovanie_CB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DP_osnovanie_CB.Location = New System.Drawing.Point(13, 172)
        Me.DP_osnovanie_CB.Name = "DP_osnovanie_CB"
        Me.DP_osnovanie_CB.Size = New System.Drawing.Size(82, 17)
        Me.DP_osnovanie_CB.TabIndex = 24
        Me.DP_osnovanie_CB.Text = "Основание"
        Me.DP_osnovanie_CB.UseVisualStyleBackColor = True
        '
        'DP_meneger_CB
        '
        Me.DP_meneger_CB.AutoSize = True
        Me.DP_meneger_CB.Checked = True
        Me.DP_meneger_CB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DP_meneger_CB.Location = New System.Drawing.Point(13, 146)
        Me.DP_meneger_CB.Name = "DP_meneger_CB"
        Me.DP_meneger_CB.Size = New System.Drawing.Size(79, 17)
        Me.DP_meneger_CB.TabIndex = 22
        Me.DP_meneger_CB.Text = "Менеджер"
        Me.DP_meneger_CB.UseVisualStyleBackColor = True
        '
        'DP_nomer_proekta_CB
        '
        Me.DP_nomer_proekta_CB.AutoSize = True
        Me.DP_nomer_proekta_CB.Checked = True
        Me.DP_nomer_proekta_CB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DP_nomer_proekta_CB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.DP_nomer_proekta_CB.Location = New System.Drawing.Point(13, 68)
        Me.DP_nomer_proekta_CB.Name = "DP_nomer_proekta_CB"
        Me.DP_nomer_proekta_CB.Size = New System.Drawing.Size(84, 17)
        Me.DP_nomer_proekta_CB.TabIndex = 20
        Me.DP_nomer_proekta_CB.Text = "Название"
        Me.DP_nomer_proekta_CB.UseVisualStyleBackColor = True
        '
        'DP_ot_data_CB
        '
        Me.DP_ot_data_CB.AutoSize = True
        Me.DP_ot_data_CB.Checked = True
        Me.DP_ot_data_CB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DP_ot_data_CB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.DP_ot_data_CB.Location = New System.Drawing.Point(247, 16)
        Me.DP_ot_data_CB.Name = "DP_ot_data_CB"
        Me.DP_ot_data_CB.Size = New System.Drawing.Size(56, 17)
        Me.DP_ot_data_CB.TabIndex = 18
        Me.DP_ot_data_CB.Text = "Дата"
        Me.DP_ot_data_CB.UseVisualStyleBackColor = True
        '
        'DP_kom_pred_nomer_CB
        '
        Me.DP_kom_pred_nomer_CB.AutoSize = True
        Me.DP_kom_pred_nomer_CB.Checked = True
        Me.DP_kom_pred_nomer_CB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DP_kom_pred_nomer_CB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.DP_kom_pred_nomer_CB.Location = New System.Drawing.Point(13, 16)
        Me.DP_kom_pred_nomer_CB.Name = "DP_kom_pred_nomer_CB"
        Me.DP_kom_pred_nomer_CB.Size = New System.Drawing.Size(38, 17)
        Me.DP_kom_pred_nomer_CB.TabIndex = 16
        Me.DP_kom_pred_nomer_CB.Text = "№"
        Me.DP_kom_pred_nomer_CB.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label2)
        Me.TabPage3.Controls.Add(Me.TKP_Prim_tip2)
        Me.TabPage3.Controls.Add(Me.TKP_Prim_tip1)
        Me.TabPage3.Controls.Add(Me.TKP_Prim_znach10)
        Me.TabPage3.Controls.Add(Me.TKP_Prim_znach9)
        Me.TabPage3.Controls.Add(Me.TKP_Prim_znach8)
        Me.TabPage3.Controls.Add(Me.TKP_Prim_znach7)
        Me.TabPage3.Controls.Add(Me.TKP_Prim_znach6)
        Me.TabPage3.Controls.Add(Me.TKP_Prim_znach5)
        Me.TabPage3.Controls.Add(Me.TKP_Prim_znach4)
        Me.TabPage3.Controls.Add(Me.TKP_Prim_znach3)
        Me.TabPage3.Controls.Add(Me.TKP_Prim10)
        Me.TabPage3.Controls.Add(Me.TKP_Prim9)
        Me.TabPage3.Controls.Add(Me.TKP_Prim8)
        Me.TabPage3.Controls.Add(Me.TKP_Prim7)
        Me.TabPage3.Controls.Add(Me.TKP_Prim6)
        Me.TabPage3.Controls.Add(Me.TKP_Prim5)
        Me.TabPage3.Controls.Add(Me.TKP_Prim4)
        Me.TabPage3.Controls.Add(Me.TKP_Prim3)
        Me.TabPage3.Controls.Add(Me.TKP_Prim2)
        Me.TabPage3.Controls.Add(Me.TKP_Prim1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(668, 409)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Примечания"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(37, 383)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(611, 13)
        Me.Label2.TabIndex = 81
        Me.Label2.Text = "Выберите нужные примечания, которые будут автоматически формироваться в отчете ""К" & _
    "оммерческое предложение"""
        '
        'TKP_Prim_tip2
        '
        Me.TKP_Prim_tip2.Location = New System.Drawing.Point(40, 34)
        Me.TKP_Prim_tip2.Name = "TKP_Prim_tip2"
        Me.TKP_Prim_tip2.ReadOnly = True
        Me.TKP_Prim_tip2.Size = New System.Drawing.Size(147, 20)
        Me.TKP_Prim_tip2.TabIndex = 80
        Me.TKP_Prim_tip2.Text = "Количество приложений"
        '
        'TKP_Prim_tip1
        '
        Me.TKP_Prim_tip1.Location = New System.Drawing.Point(40, 7)
        Me.TKP_Prim_tip1.Name = "TKP_Prim_tip1"
        Me.TKP_Prim_tip1.ReadOnly = True
        Me.TKP_Prim_tip1.Size = New System.Drawing.Size(147, 20)
        Me.TKP_Prim_tip1.TabIndex = 79
        Me.TKP_Prim_tip1.Text = "Курс валют"
        '
        'TKP_Prim_znach10
        '
        Me.TKP_Prim_znach10.Location = New System.Drawing.Point(40, 340)
        Me.TKP_Prim_znach10.Multiline = True
        Me.TKP_Prim_znach10.Name = "TKP_Prim_znach10"
        Me.TKP_Prim_znach10.Size = New System.Drawing.Size(620, 33)
        Me.TKP_Prim_znach10.TabIndex = 78
        '
        'TKP_Prim_znach9
        '
        Me.TKP_Prim_znach9.Location = New System.Drawing.Point(40, 300)
        Me.TKP_Prim_znach9.Multiline = True
        Me.TKP_Prim_znach9.Name = "TKP_Prim_znach9"
        Me.TKP_Prim_znach9.Size = New System.Drawing.Size(620, 33)
        Me.TKP_Prim_znach9.TabIndex = 77
        '
        'TKP_Prim_znach8
        '
        Me.TKP_Prim_znach8.Location = New System.Drawing.Point(40, 260)
        Me.TKP_Prim_znach8.Multiline = True
        Me.TKP_Prim_znach8.Name = "TKP_Prim_znach8"
        Me.TKP_Prim_znach8.Size = New System.Drawing.Size(620, 33)
        Me.TKP_Prim_znach8.TabIndex = 76
        '
        'TKP_Prim_znach7
        '
        Me.TKP_Prim_znach7.Location = New System.Drawing.Point(40, 220)
        Me.TKP_Prim_znach7.Multiline = True
        Me.TKP_Prim_znach7.Name = "TKP_Prim_znach7"
        Me.TKP_Prim_znach7.Size = New System.Drawing.Size(620, 33)
        Me.TKP_Prim_znach7.TabIndex = 75
        '
        'TKP_Prim_znach6
        '
        Me.TKP_Prim_znach6.Location = New System.Drawing.Point(40, 180)
        Me.TKP_Prim_znach6.Multiline = True
        Me.TKP_Prim_znach6.Name = "TKP_Prim_znach6"
        Me.TKP_Prim_znach6.Size = New System.Drawing.Size(620, 33)
        Me.TKP_Prim_znach6.TabIndex = 74
        '
        'TKP_Prim_znach5
        '
        Me.TKP_Prim_znach5.Location = New System.Drawing.Point(40, 140)
        Me.TKP_Prim_znach5.Multiline = True
        Me.TKP_Prim_znach5.Name = "TKP_Prim_znach5"
        Me.TKP_Prim_znach5.Size = New System.Drawing.Size(620, 33)
        Me.TKP_Prim_znach5.TabIndex = 73
        '
        'TKP_Prim_znach4
        '
        Me.TKP_Prim_znach4.Location = New System.Drawing.Point(40, 100)
        Me.TKP_Prim_znach4.Multiline = True
        Me.TKP_Prim_znach4.Name = "TKP_Prim_znach4"
        Me.TKP_Prim_znach4.Size = New System.Drawing.Size(620, 33)
        Me.TKP_Prim_znach4.TabIndex = 72
        '
        'TKP_Prim_znach3
        '
        Me.TKP_Prim_znach3.Location = New System.Drawing.Point(40, 60)
        Me.TKP_Prim_znach3.Multiline = True
        Me.TKP_Prim_znach3.Name = "TKP_Prim_znach3"
        Me.TKP_Prim_znach3.Size = New System.Drawing.Size(620, 33)
        Me.TKP_Prim_znach3.TabIndex = 71
        '
        'TKP_Prim10
        '
        Me.TKP_Prim10.AutoSize = True
        Me.TKP_Prim10.Location = New System.Drawing.Point(7, 342)
        Me.TKP_Prim10.Name = "TKP_Prim10"
        Me.TKP_Prim10.Size = New System.Drawing.Size(38, 17)
        Me.TKP_Prim10.TabIndex = 70
        Me.TKP_Prim10.Text = "10"
        Me.TKP_Prim10.UseVisualStyleBackColor = True
        '
        'TKP_Prim9
        '
        Me.TKP_Prim9.AutoSize = True
        Me.TKP_Prim9.Location = New System.Drawing.Point(7, 302)
        Me.TKP_Prim9.Name = "TKP_Prim9"
        Me.TKP_Prim9.Size = New System.Drawing.Size(32, 17)
        Me.TKP_Prim9.TabIndex = 69
        Me.TKP_Prim9.Text = "9"
        Me.TKP_Prim9.UseVisualStyleBackColor = True
        '
        'TKP_Prim8
        '
        Me.TKP_Prim8.AutoSize = True
        Me.TKP_Prim8.Location = New System.Drawing.Point(7, 262)
        Me.TKP_Prim8.Name = "TKP_Prim8"
        Me.TKP_Prim8.Size = New System.Drawing.Size(32, 17)
        Me.TKP_Prim8.TabIndex = 68
        Me.TKP_Prim8.Text = "8"
        Me.TKP_Prim8.UseVisualStyleBackColor = True
        '
        'TKP_Prim7
        '
        Me.TKP_Prim7.AutoSize = True
        Me.TKP_Prim7.Location = New System.Drawing.Point(7, 222)
        Me.TKP_Prim7.Name = "TKP_Prim7"
        Me.TKP_Prim7.Size = New System.Drawing.Size(32, 17)
        Me.TKP_Prim7.TabIndex = 67
        Me.TKP_Prim7.Text = "7"
        Me.TKP_Prim7.UseVisualStyleBackColor = True
        '
        'TKP_Prim6
        '
        Me.TKP_Prim6.AutoSize = True
        Me.TKP_Prim6.Location = New System.Drawing.Point(7, 182)
        Me.TKP_Prim6.Name = "TKP_Prim6"
        Me.TKP_Prim6.Size = New System.Drawing.Size(32, 17)
        Me.TKP_Prim6.TabIndex = 66
        Me.TKP_Prim6.Text = "6"
        Me.TKP_Prim6.UseVisualStyleBackColor = True
        '
        'TKP_Prim5
        '
        Me.TKP_Prim5.AutoSize = True
        Me.TKP_Prim5.Location = New System.Drawing.Point(7, 142)
        Me.TKP_Prim5.Name = "TKP_Prim5"
        Me.TKP_Prim5.Size = New System.Drawing.Size(32, 17)
        Me.TKP_Prim5.TabIndex = 65
        Me.TKP_Prim5.Text = "5"
        Me.TKP_Prim5.UseVisualStyleBackColor = True
        '
        'TKP_Prim4
        '
        Me.TKP_Prim4.AutoSize = True
        Me.TKP_Prim4.Location = New System.Drawing.Point(7, 102)
        Me.TKP_Prim4.Name = "TKP_Prim4"
        Me.TKP_Prim4.Size = New System.Drawing.Size(32, 17)
        Me.TKP_Prim4.TabIndex = 64
        Me.TKP_Prim4.Text = "4"
        Me.TKP_Prim4.UseVisualStyleBackColor = True
        '
        'TKP_Prim3
        '
        Me.TKP_Prim3.AutoSize = True
        Me.TKP_Prim3.Location = New System.Drawing.Point(7, 62)
        Me.TKP_Prim3.Name = "TKP_Prim3"
        Me.TKP_Prim3.Size = New System.Drawing.Size(32, 17)
        Me.TKP_Prim3.TabIndex = 63
        Me.TKP_Prim3.Text = "3"
        Me.TKP_Prim3.UseVisualStyleBackColor = True
        '
        'TKP_Prim2
        '
        Me.TKP_Prim2.AutoSize = True
        Me.TKP_Prim2.Location = New System.Drawing.Point(7, 36)
        Me.TKP_Prim2.Name = "TKP_Prim2"
        Me.TKP_Prim2.Size = New System.Drawing.Size(32, 17)
        Me.TKP_Prim2.TabIndex = 61
        Me.TKP_Prim2.Text = "2"
        Me.TKP_Prim2.UseVisualStyleBackColor = True
        '
        'TKP_Prim1
        '
        Me.TKP_Prim1.AutoSize = True
        Me.TKP_Prim1.Location = New System.Drawing.Point(7, 9)
        Me.TKP_Prim1.Name = "TKP_Prim1"
        Me.TKP_Prim1.Size = New System.Drawing.Size(32, 17)
        Me.TKP_Prim1.TabIndex = 59
        Me.TKP_Prim1.Text = "1"
        Me.TKP_Prim1.UseVisualStyleBackColor = True
        '
        'Btn_apply
        '
        Me.Btn_apply.Location = New System.Drawing.Point(16, 450)
        Me.Btn_apply.Name = "Btn_apply"
        Me.Btn_apply.Size = New System.Drawing.Size(75, 23)
        Me.Btn_apply.TabIndex = 32
        Me.Btn_apply.Text = "Применить"
        Me.Btn_apply.UseVisualStyleBackColor = True
        '
        'FormTKP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(676, 485)
        Me.Controls.Add(Me.Btn_apply)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FormTKP"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Отчет: Коммерческое предложение"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.procent_rabot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
